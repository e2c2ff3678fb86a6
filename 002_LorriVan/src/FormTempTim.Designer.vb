<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTempTim
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。    
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTempTim))
		Me._B_ActFile_01 = New System.Windows.Forms.Button()
		Me._B_AddPage = New System.Windows.Forms.Button()
		Me._B_Close = New System.Windows.Forms.Button()
		Me._B_Hide = New System.Windows.Forms.Button()
		Me._B_Now = New System.Windows.Forms.Button()
		Me._B_Reset = New System.Windows.Forms.Button()
		Me._B_RmvPage = New System.Windows.Forms.Button()
		Me._B_Start = New System.Windows.Forms.Button()
		Me._B_StopAlarm = New System.Windows.Forms.Button()
		Me._CbBx_Act_01 = New LorriVan.ComboBoxEx()
		Me._ChkB_Hide = New System.Windows.Forms.CheckBox()
		Me._ChkB_Repeat = New System.Windows.Forms.CheckBox()
		Me._CMS_TTim = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me._L_1_01 = New System.Windows.Forms.Label()
		Me._L_2_01 = New System.Windows.Forms.Label()
		Me._MI_SecZero = New System.Windows.Forms.ToolStripMenuItem()
		Me._MI_TimerSetSave = New System.Windows.Forms.ToolStripMenuItem()
		Me._OFDlg = New System.Windows.Forms.OpenFileDialog()
		Me._RB_Elapse_01 = New System.Windows.Forms.RadioButton()
		Me._RB_Target_01 = New System.Windows.Forms.RadioButton()
		Me._Sep = New System.Windows.Forms.ToolStripSeparator()
		Me._SFDlg = New System.Windows.Forms.SaveFileDialog()
		Me._TB_Data_01 = New System.Windows.Forms.TextBox()
		Me._TC_TT = New System.Windows.Forms.TabControl()
		Me._Tim = New System.Timers.Timer()
		Me._TP_01 = New System.Windows.Forms.TabPage()
		Me._TT = New System.Windows.Forms.ToolTip(Me.components)
		Me._UD_Elapse_01 = New OzUD.OzUD()
		Me._UD_Target_01 = New OzUD.OzUD()
		Me._CMS_TTim.SuspendLayout()
		Me._TC_TT.SuspendLayout()
		Me._TP_01.SuspendLayout()
		CType(Me._Tim, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_B_ActFile_01
		'
		Me._B_ActFile_01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_ActFile_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._B_ActFile_01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._B_ActFile_01.Location = New System.Drawing.Point(212, 69)
		Me._B_ActFile_01.Name = "_B_ActFile_01"
		Me._B_ActFile_01.Size = New System.Drawing.Size(21, 21)
		Me._B_ActFile_01.TabIndex = 6
		Me._B_ActFile_01.TabStop = False
		Me._B_ActFile_01.Text = "↓"
		Me._TT.SetToolTip(Me._B_ActFile_01, "ファイル選択ダイアログ")
		Me._B_ActFile_01.UseVisualStyleBackColor = False
		'
		'_B_AddPage
		'
		Me._B_AddPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_AddPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._B_AddPage.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_AddPage.Location = New System.Drawing.Point(185, 184)
		Me._B_AddPage.Name = "_B_AddPage"
		Me._B_AddPage.Size = New System.Drawing.Size(28, 28)
		Me._B_AddPage.TabIndex = 21
		Me._B_AddPage.TabStop = False
		Me._B_AddPage.Text = "加"
		Me._TT.SetToolTip(Me._B_AddPage, "タイマー追加")
		Me._B_AddPage.UseVisualStyleBackColor = False
		'
		'_B_Close
		'
		Me._B_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Close.BackColor = System.Drawing.SystemColors.Control
		Me._B_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me._B_Close.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Close.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._B_Close.Location = New System.Drawing.Point(179, 240)
		Me._B_Close.Name = "_B_Close"
		Me._B_Close.Size = New System.Drawing.Size(63, 28)
		Me._B_Close.TabIndex = 31
		Me._B_Close.TabStop = False
		Me._B_Close.Text = "閉じる"
		Me._B_Close.UseVisualStyleBackColor = False
		'
		'_B_Hide
		'
		Me._B_Hide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Hide.BackColor = System.Drawing.SystemColors.Control
		Me._B_Hide.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Hide.ForeColor = System.Drawing.Color.Black
		Me._B_Hide.Location = New System.Drawing.Point(115, 213)
		Me._B_Hide.Name = "_B_Hide"
		Me._B_Hide.Size = New System.Drawing.Size(46, 26)
		Me._B_Hide.TabIndex = 23
		Me._B_Hide.TabStop = False
		Me._B_Hide.Text = "隠"
		Me._TT.SetToolTip(Me._B_Hide, "最小化")
		Me._B_Hide.UseVisualStyleBackColor = False
		'
		'_B_Now
		'
		Me._B_Now.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Now.BackColor = System.Drawing.SystemColors.Control
		Me._B_Now.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Now.ForeColor = System.Drawing.Color.Blue
		Me._B_Now.Location = New System.Drawing.Point(116, 184)
		Me._B_Now.Name = "_B_Now"
		Me._B_Now.Size = New System.Drawing.Size(69, 28)
		Me._B_Now.TabIndex = 20
		Me._B_Now.TabStop = False
		Me._B_Now.Text = "現在時刻"
		Me._TT.SetToolTip(Me._B_Now, "現在時刻セット")
		Me._B_Now.UseVisualStyleBackColor = False
		'
		'_B_Reset
		'
		Me._B_Reset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Reset.BackColor = System.Drawing.SystemColors.Control
		Me._B_Reset.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me._B_Reset.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Reset.ForeColor = System.Drawing.Color.Blue
		Me._B_Reset.Location = New System.Drawing.Point(116, 240)
		Me._B_Reset.Name = "_B_Reset"
		Me._B_Reset.Size = New System.Drawing.Size(63, 28)
		Me._B_Reset.TabIndex = 30
		Me._B_Reset.TabStop = False
		Me._B_Reset.Text = "リセット"
		Me._TT.SetToolTip(Me._B_Reset, "時間リセット")
		Me._B_Reset.UseVisualStyleBackColor = False
		'
		'_B_RmvPage
		'
		Me._B_RmvPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_RmvPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._B_RmvPage.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_RmvPage.Location = New System.Drawing.Point(213, 184)
		Me._B_RmvPage.Name = "_B_RmvPage"
		Me._B_RmvPage.Size = New System.Drawing.Size(28, 28)
		Me._B_RmvPage.TabIndex = 22
		Me._B_RmvPage.TabStop = False
		Me._B_RmvPage.Text = "削"
		Me._TT.SetToolTip(Me._B_RmvPage, "タイマー削除")
		Me._B_RmvPage.UseVisualStyleBackColor = False
		'
		'_B_Start
		'
		Me._B_Start.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Start.BackColor = System.Drawing.SystemColors.Control
		Me._B_Start.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Start.ForeColor = System.Drawing.Color.Red
		Me._B_Start.Location = New System.Drawing.Point(5, 185)
		Me._B_Start.Name = "_B_Start"
		Me._B_Start.Size = New System.Drawing.Size(105, 55)
		Me._B_Start.TabIndex = 10
		Me._B_Start.Text = "開始"
		Me._B_Start.UseVisualStyleBackColor = False
		'
		'_B_StopAlarm
		'
		Me._B_StopAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_StopAlarm.BackColor = System.Drawing.SystemColors.Control
		Me._B_StopAlarm.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_StopAlarm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._B_StopAlarm.Location = New System.Drawing.Point(162, 213)
		Me._B_StopAlarm.Name = "_B_StopAlarm"
		Me._B_StopAlarm.Size = New System.Drawing.Size(80, 26)
		Me._B_StopAlarm.TabIndex = 24
		Me._B_StopAlarm.TabStop = False
		Me._B_StopAlarm.Text = "アラーム停止"
		Me._B_StopAlarm.UseVisualStyleBackColor = False
		'
		'_CbBx_Act_01
		'
		Me._CbBx_Act_01.DisplayMember = "Text"
		Me._CbBx_Act_01.DropDownWidth = 140
		Me._CbBx_Act_01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._CbBx_Act_01.FormattingEnabled = True
		Me._CbBx_Act_01.Location = New System.Drawing.Point(6, 67)
		Me._CbBx_Act_01.MaxDropDownItems = 10
		Me._CbBx_Act_01.Name = "_CbBx_Act_01"
		Me._CbBx_Act_01.Size = New System.Drawing.Size(140, 20)
		Me._CbBx_Act_01.TabIndex = 5
		Me._CbBx_Act_01.ValueMember = "Index"
		'
		'_ChkB_Hide
		'
		Me._ChkB_Hide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me._ChkB_Hide.AutoSize = True
		Me._ChkB_Hide.ForeColor = System.Drawing.Color.Red
		Me._ChkB_Hide.Location = New System.Drawing.Point(70, 249)
		Me._ChkB_Hide.Name = "_ChkB_Hide"
		Me._ChkB_Hide.Size = New System.Drawing.Size(48, 16)
		Me._ChkB_Hide.TabIndex = 12
		Me._ChkB_Hide.TabStop = False
		Me._ChkB_Hide.Text = "始隠"
		Me._TT.SetToolTip(Me._ChkB_Hide, "開始時に自動的に最小化")
		Me._ChkB_Hide.UseVisualStyleBackColor = True
		'
		'_ChkB_Repeat
		'
		Me._ChkB_Repeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me._ChkB_Repeat.AutoSize = True
		Me._ChkB_Repeat.ForeColor = System.Drawing.Color.Red
		Me._ChkB_Repeat.Location = New System.Drawing.Point(5, 249)
		Me._ChkB_Repeat.Name = "_ChkB_Repeat"
		Me._ChkB_Repeat.Size = New System.Drawing.Size(65, 16)
		Me._ChkB_Repeat.TabIndex = 11
		Me._ChkB_Repeat.TabStop = False
		Me._ChkB_Repeat.Text = "繰り返し"
		Me._TT.SetToolTip(Me._ChkB_Repeat, "セットを繰り返す")
		Me._ChkB_Repeat.UseVisualStyleBackColor = True
		'
		'_CMS_TTim
		'
		Me._CMS_TTim.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_SecZero, Me._MI_TimerSetSave, Me._Sep})
		Me._CMS_TTim.Name = "_CMS_TTim"
		Me._CMS_TTim.Size = New System.Drawing.Size(156, 54)
		'
		'_L_1_01
		'
		Me._L_1_01.AutoSize = True
		Me._L_1_01.Location = New System.Drawing.Point(169, 16)
		Me._L_1_01.Name = "_L_1_01"
		Me._L_1_01.Size = New System.Drawing.Size(61, 12)
		Me._L_1_01.TabIndex = 81
		Me._L_1_01.Text = "(設定時刻)"
		'
		'_L_2_01
		'
		Me._L_2_01.AutoSize = True
		Me._L_2_01.Location = New System.Drawing.Point(171, 49)
		Me._L_2_01.Name = "_L_2_01"
		Me._L_2_01.Size = New System.Drawing.Size(17, 12)
		Me._L_2_01.TabIndex = 77
		Me._L_2_01.Text = "後"
		'
		'_MI_SecZero
		'
		Me._MI_SecZero.Name = "_MI_SecZero"
		Me._MI_SecZero.Size = New System.Drawing.Size(155, 22)
		Me._MI_SecZero.Text = "時刻の秒を0に"
		'
		'_MI_TimerSetSave
		'
		Me._MI_TimerSetSave.Name = "_MI_TimerSetSave"
		Me._MI_TimerSetSave.Size = New System.Drawing.Size(155, 22)
		Me._MI_TimerSetSave.Text = "タイマーセット保存"
		'
		'_OFDlg
		'
		Me._OFDlg.DefaultExt = "exe"
		Me._OFDlg.FileName = "*.exe"
		Me._OFDlg.Title = "実行ファイル"
		'
		'_RB_Elapse_01
		'
		Me._RB_Elapse_01.AutoSize = True
		Me._RB_Elapse_01.Checked = True
		Me._RB_Elapse_01.Location = New System.Drawing.Point(8, 45)
		Me._RB_Elapse_01.Name = "_RB_Elapse_01"
		Me._RB_Elapse_01.Size = New System.Drawing.Size(14, 13)
		Me._RB_Elapse_01.TabIndex = 2
		Me._RB_Elapse_01.TabStop = True
		Me._RB_Elapse_01.UseVisualStyleBackColor = True
		'
		'_RB_Target_01
		'
		Me._RB_Target_01.AutoSize = True
		Me._RB_Target_01.Location = New System.Drawing.Point(8, 13)
		Me._RB_Target_01.Name = "_RB_Target_01"
		Me._RB_Target_01.Size = New System.Drawing.Size(14, 13)
		Me._RB_Target_01.TabIndex = 1
		Me._RB_Target_01.UseVisualStyleBackColor = True
		'
		'_Sep
		'
		Me._Sep.Name = "_Sep"
		Me._Sep.Size = New System.Drawing.Size(152, 6)
		Me._Sep.Visible = False
		'
		'_SFDlg
		'
		Me._SFDlg.FileName = "TimerSet.txt"
		Me._SFDlg.Title = "タイマーセット定義"
		'
		'_TB_Data_01
		'
		Me._TB_Data_01.AcceptsReturn = True
		Me._TB_Data_01.AllowDrop = True
		Me._TB_Data_01.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._TB_Data_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._TB_Data_01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TB_Data_01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._TB_Data_01.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me._TB_Data_01.Location = New System.Drawing.Point(6, 91)
		Me._TB_Data_01.Multiline = True
		Me._TB_Data_01.Name = "_TB_Data_01"
		Me._TB_Data_01.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._TB_Data_01.Size = New System.Drawing.Size(229, 60)
		Me._TB_Data_01.TabIndex = 7
		Me._TB_Data_01.WordWrap = False
		'
		'_TC_TT
		'
		Me._TC_TT.Controls.Add(Me._TP_01)
		Me._TC_TT.Dock = System.Windows.Forms.DockStyle.Top
		Me._TC_TT.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TC_TT.Location = New System.Drawing.Point(0, 0)
		Me._TC_TT.Name = "_TC_TT"
		Me._TC_TT.SelectedIndex = 0
		Me._TC_TT.Size = New System.Drawing.Size(246, 180)
		Me._TC_TT.TabIndex = 1
		'
		'_Tim
		'
		Me._Tim.SynchronizingObject = Me
		'
		'_TP_01
		'
		Me._TP_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._TP_01.Controls.Add(Me._B_ActFile_01)
		Me._TP_01.Controls.Add(Me._CbBx_Act_01)
		Me._TP_01.Controls.Add(Me._RB_Elapse_01)
		Me._TP_01.Controls.Add(Me._RB_Target_01)
		Me._TP_01.Controls.Add(Me._TB_Data_01)
		Me._TP_01.Controls.Add(Me._UD_Elapse_01)
		Me._TP_01.Controls.Add(Me._UD_Target_01)
		Me._TP_01.Controls.Add(Me._L_1_01)
		Me._TP_01.Controls.Add(Me._L_2_01)
		Me._TP_01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TP_01.Location = New System.Drawing.Point(4, 22)
		Me._TP_01.Name = "_TP_01"
		Me._TP_01.Padding = New System.Windows.Forms.Padding(3)
		Me._TP_01.Size = New System.Drawing.Size(238, 154)
		Me._TP_01.TabIndex = 0
		Me._TP_01.Text = "タイマー01"
		'
		'_UD_Elapse_01
		'
		Me._UD_Elapse_01.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_Elapse_01.AllowKeyInput = False
		Me._UD_Elapse_01.AutoIncrement = True
		Me._UD_Elapse_01.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_Elapse_01.BackColor = System.Drawing.SystemColors.Window
		Me._UD_Elapse_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_Elapse_01.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Left
		Me._UD_Elapse_01.DecimalPlaces = 0
		Me._UD_Elapse_01.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._UD_Elapse_01.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_Elapse_01.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_Elapse_01.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Elapse_01.InputType = OzUD.OzUD.EnumInputType.Time
		Me._UD_Elapse_01.InsertMode = False
		Me._UD_Elapse_01.IntDate = 0
		Me._UD_Elapse_01.IntTime = 0
		Me._UD_Elapse_01.Location = New System.Drawing.Point(26, 37)
		Me._UD_Elapse_01.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_Elapse_01.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
		Me._UD_Elapse_01.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Elapse_01.Name = "_UD_Elapse_01"
		Me._UD_Elapse_01.PaddingZeroLength = 0
		Me._UD_Elapse_01.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Elapse_01.SelectionColor = System.Drawing.Color.Blue
		Me._UD_Elapse_01.Size = New System.Drawing.Size(142, 28)
		Me._UD_Elapse_01.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_Elapse_01.TabIndex = 4
		Me._UD_Elapse_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_Elapse_01.ThousandsSeparator = False
		Me._UD_Elapse_01.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Elapse_01.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.OnlyDate
		'
		'_UD_Target_01
		'
		Me._UD_Target_01.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_Target_01.AllowKeyInput = False
		Me._UD_Target_01.AutoIncrement = True
		Me._UD_Target_01.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_Target_01.BackColor = System.Drawing.SystemColors.Window
		Me._UD_Target_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_Target_01.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Left
		Me._UD_Target_01.DecimalPlaces = 0
		Me._UD_Target_01.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._UD_Target_01.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_Target_01.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_Target_01.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Target_01.InputType = OzUD.OzUD.EnumInputType.Time
		Me._UD_Target_01.InsertMode = False
		Me._UD_Target_01.IntDate = 0
		Me._UD_Target_01.IntTime = 0
		Me._UD_Target_01.Location = New System.Drawing.Point(27, 4)
		Me._UD_Target_01.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_Target_01.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
		Me._UD_Target_01.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Target_01.Name = "_UD_Target_01"
		Me._UD_Target_01.PaddingZeroLength = 0
		Me._UD_Target_01.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Target_01.SelectionColor = System.Drawing.Color.Blue
		Me._UD_Target_01.Size = New System.Drawing.Size(141, 28)
		Me._UD_Target_01.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_Target_01.TabIndex = 3
		Me._UD_Target_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_Target_01.ThousandsSeparator = False
		Me._UD_Target_01.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Target_01.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.OnlyDate
		'
		'FormTempTim
		'
		Me.AcceptButton = Me._B_Start
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.CancelButton = Me._B_Close
		Me.ClientSize = New System.Drawing.Size(246, 271)
		Me.ContextMenuStrip = Me._CMS_TTim
		Me.ControlBox = False
		Me.Controls.Add(Me._B_AddPage)
		Me.Controls.Add(Me._B_Close)
		Me.Controls.Add(Me._B_Hide)
		Me.Controls.Add(Me._B_Now)
		Me.Controls.Add(Me._B_Reset)
		Me.Controls.Add(Me._B_RmvPage)
		Me.Controls.Add(Me._B_Start)
		Me.Controls.Add(Me._B_StopAlarm)
		Me.Controls.Add(Me._ChkB_Hide)
		Me.Controls.Add(Me._ChkB_Repeat)
		Me.Controls.Add(Me._TC_TT)
		Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "FormTempTim"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "LorriVan 一時タイマー"
		Me.TopMost = True
		Me._CMS_TTim.ResumeLayout(False)
		Me._TC_TT.ResumeLayout(False)
		Me._TP_01.ResumeLayout(False)
		Me._TP_01.PerformLayout()
		CType(Me._Tim, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents _B_ActFile_01 As System.Windows.Forms.Button
	Friend WithEvents _B_AddPage As System.Windows.Forms.Button
	Friend WithEvents _B_Close As System.Windows.Forms.Button
	Friend WithEvents _B_Hide As System.Windows.Forms.Button
	Friend WithEvents _B_Now As System.Windows.Forms.Button
	Friend WithEvents _B_Reset As System.Windows.Forms.Button
	Friend WithEvents _B_RmvPage As System.Windows.Forms.Button
	Friend WithEvents _B_Start As System.Windows.Forms.Button
	Friend WithEvents _B_StopAlarm As System.Windows.Forms.Button
	Friend WithEvents _CbBx_Act_01 As LorriVan.ComboBoxEx
	Friend WithEvents _ChkB_Hide As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Repeat As System.Windows.Forms.CheckBox
	Friend WithEvents _CMS_TTim As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents _L_1_01 As System.Windows.Forms.Label
	Friend WithEvents _L_2_01 As System.Windows.Forms.Label
	Friend WithEvents _MI_SecZero As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _MI_TimerSetSave As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _OFDlg As System.Windows.Forms.OpenFileDialog
	Friend WithEvents _RB_Elapse_01 As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Target_01 As System.Windows.Forms.RadioButton
	Friend WithEvents _Sep As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents _SFDlg As System.Windows.Forms.SaveFileDialog
	Friend WithEvents _TB_Data_01 As System.Windows.Forms.TextBox
	Friend WithEvents _TC_TT As System.Windows.Forms.TabControl
	Friend WithEvents _Tim As System.Timers.Timer
	Friend WithEvents _TP_01 As System.Windows.Forms.TabPage
	Friend WithEvents _TT As System.Windows.Forms.ToolTip
	Friend WithEvents _UD_Elapse_01 As OzUD.OzUD
	Friend WithEvents _UD_Target_01 As OzUD.OzUD
End Class
