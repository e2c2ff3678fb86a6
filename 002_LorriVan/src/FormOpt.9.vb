Imports OzUD.OzUD
Imports OzTNL.OzTiming
Imports OzKMHook.OzKMHook

Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 詳細設定コントロール初期化のために使われる
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOpt))
        '
        '_RTB_Readme
        '
        Me._RTB_Readme.Dock = System.Windows.Forms.DockStyle.Fill
        Me._RTB_Readme.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._RTB_Readme.Location = New System.Drawing.Point(0, 0)
        Me._RTB_Readme.Name = "_RTB_Readme"
        Me._RTB_Readme.ReadOnly = True
        Me._RTB_Readme.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._RTB_Readme.Size = New System.Drawing.Size(506, 401)
        Me._RTB_Readme.TabIndex = 4
        Me._RTB_Readme.Text = ""
        '
        '_SC1
        '
        Me._SC1.BackColor = System.Drawing.Color.Blue
        Me._SC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC1.Location = New System.Drawing.Point(0, 0)
        Me._SC1.Name = "_SC1"
        Me._SC1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC1.Panel1
        '
        Me._SC1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me._SC1.Panel1.Controls.Add(Me._SC2)
        '
        '_SC1.Panel2
        '
        Me._SC1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me._SC1.Panel2.Controls.Add(Me._SC3)
        Me._SC1.Size = New System.Drawing.Size(506, 435)
        Me._SC1.SplitterDistance = 201
        Me._SC1.TabIndex = 14
        '
        '_SC2
        '
        Me._SC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC2.IsSplitterFixed = True
        Me._SC2.Location = New System.Drawing.Point(0, 0)
        Me._SC2.Name = "_SC2"
        Me._SC2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC2.Panel1
        '
        Me._SC2.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._SC2.Panel1.Controls.Add(Me._L_SrcDir)
        '
        '_SC2.Panel2
        '
        Me._SC2.Panel2.Controls.Add(Me._SC4)
        Me._SC2.Size = New System.Drawing.Size(506, 201)
        Me._SC2.SplitterDistance = 25
        Me._SC2.SplitterWidth = 1
        Me._SC2.TabIndex = 0
        '
        '_SC4
        '
        Me._SC4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC4.Location = New System.Drawing.Point(0, 0)
        Me._SC4.Name = "_SC4"
        '
        '_SC4.Panel1
        '
        Me._SC4.Panel1.Controls.Add(Me._TV1)
        '
        '_SC4.Panel2
        '
        Me._SC4.Panel2.Controls.Add(Me._LB_File)
        Me._SC4.Size = New System.Drawing.Size(506, 175)
        Me._SC4.SplitterDistance = 167
        Me._SC4.TabIndex = 2
        '
        '_TV1
        '
        Me._TV1.AllowDrop = True
        Me._TV1.CheckBoxes = False
        Me._TV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TV1.FullRowSelect = False
        Me._TV1.HideSelection = False
        Me._TV1.ImageIndex = 0
        Me._TV1.ImageKey = ""
        Me._TV1.Indent = 19
        Me._TV1.ItemHeight = 16
        Me._TV1.LabelEdit = False
        Me._TV1.LineColor = System.Drawing.Color.Black
        Me._TV1.Location = New System.Drawing.Point(0, 0)
        Me._TV1.Name = "_TV1"
        Me._TV1.OzEnableHover = False
        Me._TV1.OzEnableThumb = False
        Me._TV1.OzEnableZip = False
        Me._TV1.OzSelectedDirectory = Nothing
        Me._TV1.OzSelectedDrive = "C"
        Me._TV1.PathSeparator = "\"
        Me._TV1.Scrollable = True
        Me._TV1.SelectedImageIndex = 0
        Me._TV1.SelectedImageKey = ""
        Me._TV1.SelectedNode = Nothing
        Me._TV1.ShowLines = True
        Me._TV1.ShowNodeToolTips = True
        Me._TV1.ShowPlusMinus = True
        Me._TV1.ShowRootLines = True
        Me._TV1.Size = New System.Drawing.Size(167, 175)
        Me._TV1.StateImageList = Nothing
        Me._TV1.TabIndex = 0
        Me._TV1.TreeViewNodeSorter = Nothing
        '
        '_SC3
        '
        Me._SC3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC3.IsSplitterFixed = True
        Me._SC3.Location = New System.Drawing.Point(0, 0)
        Me._SC3.Name = "_SC3"
        Me._SC3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC3.Panel1
        '
        Me._SC3.Panel1.Controls.Add(Me._B_Add_Item)
        Me._SC3.Panel1.Controls.Add(Me._B_Play_Down)
        Me._SC3.Panel1.Controls.Add(Me._B_Play_Up)
        Me._SC3.Panel1.Controls.Add(Me._B_ReMake)
        Me._SC3.Panel1.Controls.Add(Me._B_Remove_Item)
        Me._SC3.Panel1.Controls.Add(Me._B_Sel_All)
        Me._SC3.Panel1.Controls.Add(Me._B_Stop_Play)
        Me._SC3.Panel1.Controls.Add(Me._B_Upd_PlayList)
        '
        '_SC3.Panel2
        '
        Me._SC3.Panel2.Controls.Add(Me._LB_Sel)
        Me._SC3.Panel2.Controls.Add(Me._P_MP3Vol)
        Me._SC3.Size = New System.Drawing.Size(506, 230)
        Me._SC3.SplitterDistance = 28
        Me._SC3.SplitterWidth = 1
        Me._SC3.TabIndex = 12
        '
        '_TB_DftMemo
        '
        Me._TB_DftMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TB_DftMemo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_DftMemo.Location = New System.Drawing.Point(0, 0)
        Me._TB_DftMemo.Multiline = True
        Me._TB_DftMemo.Name = "_TB_DftMemo"
        Me._TB_DftMemo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._TB_DftMemo.Size = New System.Drawing.Size(506, 401)
        Me._TB_DftMemo.TabIndex = 6
        Me._TB_DftMemo.WordWrap = False
        '
        '_TB_HoliD
        '
        Me._TB_HoliD.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TB_HoliD.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_HoliD.Location = New System.Drawing.Point(0, 0)
        Me._TB_HoliD.Multiline = True
        Me._TB_HoliD.Name = "_TB_HoliD"
        Me._TB_HoliD.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._TB_HoliD.Size = New System.Drawing.Size(506, 401)
        Me._TB_HoliD.TabIndex = 3
        Me._TB_HoliD.WordWrap = False
        '
        '_TB_SplD
        '
        Me._TB_SplD.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TB_SplD.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_SplD.Location = New System.Drawing.Point(0, 0)
        Me._TB_SplD.Multiline = True
        Me._TB_SplD.Name = "_TB_SplD"
        Me._TB_SplD.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._TB_SplD.Size = New System.Drawing.Size(506, 401)
        Me._TB_SplD.TabIndex = 2
        Me._TB_SplD.WordWrap = False
        '
        '_TB_Start_Voice
        '
        Me._TB_Start_Voice.AcceptsReturn = True
        Me._TB_Start_Voice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_Start_Voice.BackColor = System.Drawing.SystemColors.Window
        Me._TB_Start_Voice.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Start_Voice.ForeColor = System.Drawing.Color.Maroon
        Me._TB_Start_Voice.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._TB_Start_Voice.Location = New System.Drawing.Point(100, 105)
        Me._TB_Start_Voice.Name = "_TB_Start_Voice"
        Me._TB_Start_Voice.Size = New System.Drawing.Size(203, 20)
        Me._TB_Start_Voice.TabIndex = 6
        Me._TB_Start_Voice.Text = "おはよう。今日は%date%、%dow%"
        '
        '_TC
        '
        Me._TC.Controls.Add(Me._TP_Task)
        Me._TC.Controls.Add(Me._TP_Intv)
        Me._TC.Controls.Add(Me._TP_PlayList)
        Me._TC.Controls.Add(Me._TP_Style)
        Me._TC.Controls.Add(Me._TP_Style2)
        Me._TC.Controls.Add(Me._TP_Other)
        Me._TC.Controls.Add(Me._TP_DftMemo)
        Me._TC.Controls.Add(Me._TP_HoliD)
        Me._TC.Controls.Add(Me._TP_SplD)
        Me._TC.Controls.Add(Me._TP_Readme)
        Me._TC.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TC.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me._TC.Location = New System.Drawing.Point(0, 0)
        Me._TC.Multiline = True
        Me._TC.Name = "_TC"
        Me._TC.SelectedIndex = 0
        Me._TC.Size = New System.Drawing.Size(514, 461)
        Me._TC.TabIndex = 50
        '
        '_TP_Task
        '
        Me._TP_Task.Controls.Add(Me._GB_Alarm_Vol)
        Me._TP_Task.Controls.Add(Me._GB_Task)
        Me._TP_Task.Controls.Add(Me._GB_MP3)
        Me._TP_Task.Controls.Add(Me._L_Now_D)
        Me._TP_Task.Controls.Add(Me._L_Now_T)
        Me._TP_Task.Controls.Add(Me._L_DBG)
        Me._TP_Task.Location = New System.Drawing.Point(4, 22)
        Me._TP_Task.Margin = New System.Windows.Forms.Padding(0)
        Me._TP_Task.Name = "_TP_Task"
        Me._TP_Task.Size = New System.Drawing.Size(506, 435)
        Me._TP_Task.TabIndex = 0
        Me._TP_Task.Text = "タスク"
        Me._TP_Task.UseVisualStyleBackColor = True
        '
        '_TP_Intv
        '
        Me._TP_Intv.Controls.Add(Me._P_Intv)
        Me._TP_Intv.Location = New System.Drawing.Point(4, 22)
        Me._TP_Intv.Margin = New System.Windows.Forms.Padding(0)
        Me._TP_Intv.Name = "_TP_Intv"
        Me._TP_Intv.Size = New System.Drawing.Size(506, 435)
        Me._TP_Intv.TabIndex = 3
        Me._TP_Intv.Text = "時報"
        Me._TP_Intv.UseVisualStyleBackColor = True
        '
        '_TP_PlayList
        '
        Me._TP_PlayList.Controls.Add(Me._SC1)
        Me._TP_PlayList.Location = New System.Drawing.Point(4, 22)
        Me._TP_PlayList.Margin = New System.Windows.Forms.Padding(0)
        Me._TP_PlayList.Name = "_TP_PlayList"
        Me._TP_PlayList.Size = New System.Drawing.Size(506, 435)
        Me._TP_PlayList.TabIndex = 1
        Me._TP_PlayList.Text = "プレイリスト"
        Me._TP_PlayList.UseVisualStyleBackColor = True
        '
        '_TP_Style
        '
        Me._TP_Style.Controls.Add(Me._ChkB_Analog)
        Me._TP_Style.Controls.Add(Me._ChkB_Digital)
        Me._TP_Style.Controls.Add(Me._GB_Col)
        Me._TP_Style.Controls.Add(Me._GB_Gen)
        Me._TP_Style.Controls.Add(Me._GB_GrgY)
        Me._TP_Style.Controls.Add(Me._GB_Hatch)
        Me._TP_Style.Controls.Add(Me._GB_Mark)
        Me._TP_Style.Controls.Add(Me._GB_PosMod)
        Me._TP_Style.Controls.Add(Me._ChkB_Disp_DoW_Date)
        Me._TP_Style.Controls.Add(Me._ChkB_TimeOnly)
        Me._TP_Style.Controls.Add(Me._ChkB_H24D)
        Me._TP_Style.Controls.Add(Me._ChkB_NumOnly)
        Me._TP_Style.Controls.Add(Me._ChkB_Disp_DoW_Time)
        Me._TP_Style.Controls.Add(Me._ChkB_1Line)
        Me._TP_Style.Controls.Add(Me._ChkB_Second)
        Me._TP_Style.Controls.Add(Me._ChkB_DotDoW)
        Me._TP_Style.Location = New System.Drawing.Point(4, 22)
        Me._TP_Style.Margin = New System.Windows.Forms.Padding(0)
        Me._TP_Style.Name = "_TP_Style"
        Me._TP_Style.Size = New System.Drawing.Size(506, 435)
        Me._TP_Style.TabIndex = 2
        Me._TP_Style.Text = "スタイル1"
        Me._TP_Style.UseVisualStyleBackColor = True
        '
        '_TP_Style2
        '
        Me._TP_Style2.Controls.Add(Me._TrB_Scale)
        Me._TP_Style2.Controls.Add(Me._GB_Cal)
        Me._TP_Style2.Controls.Add(Me._GB_Weather)
        Me._TP_Style2.Controls.Add(Me._L_Scale)
        Me._TP_Style2.Controls.Add(Me._L_4_04)
        Me._TP_Style2.Location = New System.Drawing.Point(4, 22)
        Me._TP_Style2.Margin = New System.Windows.Forms.Padding(0)
        Me._TP_Style2.Name = "_TP_Style2"
        Me._TP_Style2.Size = New System.Drawing.Size(506, 435)
        Me._TP_Style2.TabIndex = 10
        Me._TP_Style2.Text = "スタイル2"
        Me._TP_Style2.UseVisualStyleBackColor = True
        '
        '_TrB_Scale
        '
        Me._TrB_Scale.AutoSize = False
        Me._TrB_Scale.LargeChange = 100
        Me._TrB_Scale.Location = New System.Drawing.Point(59, 165)
        Me._TrB_Scale.Margin = New System.Windows.Forms.Padding(0)
        Me._TrB_Scale.Maximum = 3000
        Me._TrB_Scale.Minimum = 1
        Me._TrB_Scale.Name = "_TrB_Scale"
        Me._TrB_Scale.Size = New System.Drawing.Size(405, 39)
        Me._TrB_Scale.SmallChange = 10
        Me._TrB_Scale.TabIndex = 68
        Me._TrB_Scale.TickFrequency = 100
        Me._TT.SetToolTip(Me._TrB_Scale, "1～3000%")
        Me._TrB_Scale.Value = 100
        '
        '_TP_Other
        '
        Me._TP_Other.Controls.Add(Me._ChkB_Hiber)
        Me._TP_Other.Controls.Add(Me._TB_Start_Voice)
        Me._TP_Other.Controls.Add(Me._UD_ConfTime)
        Me._TP_Other.Controls.Add(Me._UD_Delay)
        Me._TP_Other.Controls.Add(Me._UD_Fix_Timer)
        Me._TP_Other.Controls.Add(Me._UD_RqOffset)
        Me._TP_Other.Controls.Add(Me._GB_Message)
        Me._TP_Other.Controls.Add(Me._GB_Scd)
        Me._TP_Other.Controls.Add(Me._GB_Spot)
        Me._TP_Other.Controls.Add(Me._L_5_DBVer)
        Me._TP_Other.Controls.Add(Me._L_5_04)
        Me._TP_Other.Controls.Add(Me._L_5_05)
        Me._TP_Other.Controls.Add(Me._L_5_06)
        Me._TP_Other.Controls.Add(Me._L_5_12)
        Me._TP_Other.Controls.Add(Me._L_5_03)
        Me._TP_Other.Controls.Add(Me._ChkB_DownOnFail)
        Me._TP_Other.Controls.Add(Me._ChkB_Follow)
        Me._TP_Other.Controls.Add(Me._ChkB_RqOffset)
        Me._TP_Other.Controls.Add(Me._ChkB_Tray)
        Me._TP_Other.Controls.Add(Me._ChkB_Conf)
        Me._TP_Other.Controls.Add(Me._ChkB_Start_Voice)
        Me._TP_Other.Location = New System.Drawing.Point(4, 22)
        Me._TP_Other.Margin = New System.Windows.Forms.Padding(0)
        Me._TP_Other.Name = "_TP_Other"
        Me._TP_Other.Size = New System.Drawing.Size(506, 435)
        Me._TP_Other.TabIndex = 4
        Me._TP_Other.Text = "その他"
        Me._TP_Other.UseVisualStyleBackColor = True
        '
        '_UD_ConfTime
        '
        Me._UD_ConfTime.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_ConfTime.AllowKeyInput = False
        Me._UD_ConfTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_ConfTime.AutoIncrement = True
        Me._UD_ConfTime.BackColor = System.Drawing.SystemColors.Window
        Me._UD_ConfTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_ConfTime.CulletPositionOnEnter = ENumCulletPosOnEnter.ZERO
        Me._UD_ConfTime.DecimalPlaces = 0
        Me._UD_ConfTime.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_ConfTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._UD_ConfTime.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_ConfTime.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ConfTime.InputType = EnumInputType.NUMBER
        Me._UD_ConfTime.InsertMode = False
        Me._UD_ConfTime.IntDate = CType(0, UInteger)
        Me._UD_ConfTime.IntTime = CType(0, UInteger)
        Me._UD_ConfTime.Location = New System.Drawing.Point(117, 205)
        Me._UD_ConfTime.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_ConfTime.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me._UD_ConfTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ConfTime.Name = "_UD_ConfTime"
        Me._UD_ConfTime.PaddingZeroLength = 0
        Me._UD_ConfTime.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ConfTime.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_ConfTime.Size = New System.Drawing.Size(55, 20)
        Me._UD_ConfTime.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_ConfTime.TabIndex = 16
        Me._UD_ConfTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_ConfTime.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_ConfTime, "何分前にダイアログを出すか")
        Me._UD_ConfTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me._UD_ConfTime.ValueOnEnter = ENumValueOnEnter.NONE
        '
        '_UD_Delay
        '
        Me._UD_Delay.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Delay.AllowKeyInput = False
        Me._UD_Delay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_Delay.AutoIncrement = True
        Me._UD_Delay.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Delay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Delay.CulletPositionOnEnter = ENumCulletPosOnEnter.ZERO
        Me._UD_Delay.DecimalPlaces = 0
        Me._UD_Delay.Enabled = False
        Me._UD_Delay.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Delay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._UD_Delay.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Delay.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Delay.InputType = EnumInputType.NUMBER
        Me._UD_Delay.InsertMode = False
        Me._UD_Delay.IntDate = CType(0, UInteger)
        Me._UD_Delay.IntTime = CType(0, UInteger)
        Me._UD_Delay.Location = New System.Drawing.Point(116, 157)
        Me._UD_Delay.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Delay.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._UD_Delay.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Delay.Name = "_UD_Delay"
        Me._UD_Delay.PaddingZeroLength = 0
        Me._UD_Delay.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Delay.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Delay.Size = New System.Drawing.Size(55, 20)
        Me._UD_Delay.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Delay.TabIndex = 12
        Me._UD_Delay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Delay.ThousandsSeparator = False
        Me._UD_Delay.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Delay.ValueOnEnter = ENumValueOnEnter.NONE
        '
        '_UD_Fix_Timer
        '
        Me._UD_Fix_Timer.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Fix_Timer.AllowKeyInput = False
        Me._UD_Fix_Timer.AutoIncrement = True
        Me._UD_Fix_Timer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Fix_Timer.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Fix_Timer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Fix_Timer.CulletPositionOnEnter = ENumCulletPosOnEnter.ZERO
        Me._UD_Fix_Timer.DecimalPlaces = 0
        Me._UD_Fix_Timer.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_Fix_Timer.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Fix_Timer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Fix_Timer.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Fix_Timer.InputType = EnumInputType.NUMBER
        Me._UD_Fix_Timer.InsertMode = False
        Me._UD_Fix_Timer.IntDate = CType(0, UInteger)
        Me._UD_Fix_Timer.IntTime = CType(0, UInteger)
        Me._UD_Fix_Timer.Location = New System.Drawing.Point(116, 131)
        Me._UD_Fix_Timer.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Fix_Timer.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._UD_Fix_Timer.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Fix_Timer.Name = "_UD_Fix_Timer"
        Me._UD_Fix_Timer.PaddingZeroLength = 0
        Me._UD_Fix_Timer.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Fix_Timer.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Fix_Timer.Size = New System.Drawing.Size(55, 20)
        Me._UD_Fix_Timer.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Fix_Timer.TabIndex = 10
        Me._UD_Fix_Timer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Fix_Timer.ThousandsSeparator = False
        Me._UD_Fix_Timer.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Fix_Timer.ValueOnEnter = ENumValueOnEnter.NONE
        '
        '_UD_RqOffset
        '
        Me._UD_RqOffset.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RqOffset.AllowKeyInput = False
        Me._UD_RqOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._UD_RqOffset.AutoIncrement = True
        Me._UD_RqOffset.BackColor = System.Drawing.SystemColors.Window
        Me._UD_RqOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RqOffset.CulletPositionOnEnter = ENumCulletPosOnEnter.ZERO
        Me._UD_RqOffset.DecimalPlaces = 0
        Me._UD_RqOffset.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_RqOffset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._UD_RqOffset.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RqOffset.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RqOffset.InputType = EnumInputType.NUMBER
        Me._UD_RqOffset.InsertMode = False
        Me._UD_RqOffset.IntDate = CType(0, UInteger)
        Me._UD_RqOffset.IntTime = CType(0, UInteger)
        Me._UD_RqOffset.Location = New System.Drawing.Point(116, 181)
        Me._UD_RqOffset.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RqOffset.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._UD_RqOffset.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me._UD_RqOffset.Name = "_UD_RqOffset"
        Me._UD_RqOffset.PaddingZeroLength = 0
        Me._UD_RqOffset.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RqOffset.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RqOffset.Size = New System.Drawing.Size(55, 20)
        Me._UD_RqOffset.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RqOffset.TabIndex = 14
        Me._UD_RqOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_RqOffset.ThousandsSeparator = False
        Me._UD_RqOffset.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RqOffset.ValueOnEnter = ENumValueOnEnter.NONE
        '
        '_TP_DftMemo
        '
        Me._TP_DftMemo.Controls.Add(Me._TB_DftMemo)
        Me._TP_DftMemo.Controls.Add(Me._P_DftMemo)
        Me._TP_DftMemo.Location = New System.Drawing.Point(4, 22)
        Me._TP_DftMemo.Name = "_TP_DftMemo"
        Me._TP_DftMemo.Size = New System.Drawing.Size(506, 435)
        Me._TP_DftMemo.TabIndex = 9
        Me._TP_DftMemo.Text = "省略時メモ"
        Me._TP_DftMemo.UseVisualStyleBackColor = True
        '
        '_TP_HoliD
        '
        Me._TP_HoliD.Controls.Add(Me._TB_HoliD)
        Me._TP_HoliD.Controls.Add(Me._P_HoliD)
        Me._TP_HoliD.Location = New System.Drawing.Point(4, 22)
        Me._TP_HoliD.Name = "_TP_HoliD"
        Me._TP_HoliD.Size = New System.Drawing.Size(506, 435)
        Me._TP_HoliD.TabIndex = 5
        Me._TP_HoliD.Text = "休日"
        Me._TP_HoliD.UseVisualStyleBackColor = True
        '
        '_TP_SplD
        '
        Me._TP_SplD.Controls.Add(Me._TB_SplD)
        Me._TP_SplD.Controls.Add(Me._P_SplD)
        Me._TP_SplD.Location = New System.Drawing.Point(4, 22)
        Me._TP_SplD.Name = "_TP_SplD"
        Me._TP_SplD.Size = New System.Drawing.Size(506, 435)
        Me._TP_SplD.TabIndex = 6
        Me._TP_SplD.Text = "記念日"
        Me._TP_SplD.UseVisualStyleBackColor = True
        '
        '_TP_Readme
        '
        Me._TP_Readme.BackColor = System.Drawing.SystemColors.Control
        Me._TP_Readme.Controls.Add(Me._L_Readme_Fnd)
        Me._TP_Readme.Controls.Add(Me._RTB_Readme)
        Me._TP_Readme.Controls.Add(Me._P_ReadMe)
        Me._TP_Readme.Location = New System.Drawing.Point(4, 22)
        Me._TP_Readme.Name = "_TP_Readme"
        Me._TP_Readme.Size = New System.Drawing.Size(506, 435)
        Me._TP_Readme.TabIndex = 8
        Me._TP_Readme.Text = "ReadMe"
        Me._TP_Readme.UseVisualStyleBackColor = True
        '
        '_Tim_Fnd
        '
        Me._Tim_Fnd.Interval = 10000
        '
        '_Tim_Now
        '
        Me._Tim_Now.Interval = 500
        '
        '_L_MainPos
        '
        Me._L_MainPos.AutoSize = True
        Me._L_MainPos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._L_MainPos.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_MainPos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._L_MainPos.Location = New System.Drawing.Point(8, 56)
        Me._L_MainPos.Name = "_L_MainPos"
        Me._L_MainPos.Size = New System.Drawing.Size(171, 13)
        Me._L_MainPos.TabIndex = 71
        Me._L_MainPos.Text = " Form Main Bounds = 0,0,0,0 "
        Me._L_MainPos.Visible = False
        '
        'FormOpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(514, 495)
        Me.ControlBox = False
        Me.Controls.Add(Me._TC)
        Me.Controls.Add(Me._P)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOpt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me._TrB_Scale, System.ComponentModel.ISupportInitialize).EndInit()
        Me._CMS_Intv.ResumeLayout(False)
        Me._GB_Alarm_Vol.ResumeLayout(False)
        Me._GB_Alarm_Vol.PerformLayout()
        Me._GB_BaseWeekday.ResumeLayout(False)
        Me._GB_BaseWeekday.PerformLayout()
        Me._GB_Cal.ResumeLayout(False)
        Me._GB_Cal.PerformLayout()
        Me._GB_Col.ResumeLayout(False)
        Me._GB_Col.PerformLayout()
        Me._GB_Style_Date.ResumeLayout(False)
        Me._GB_Style_Date.PerformLayout()
        Me._GB_Style_Time.ResumeLayout(False)
        Me._GB_Style_Time.PerformLayout()
        Me._GB_Date_Intv.ResumeLayout(False)
        Me._GB_Date_Intv.PerformLayout()
        Me._GB_Date_Lim_Intv.ResumeLayout(False)
        Me._GB_Date_Lim_Intv.PerformLayout()
        Me._GB_Date_Lim_Task.ResumeLayout(False)
        Me._GB_Date_Lim_Task.PerformLayout()
        Me._GB_Date_Task.ResumeLayout(False)
        Me._GB_Date_Task.PerformLayout()
        Me._P_Week_Task.ResumeLayout(False)
        Me._P_Week_Task.PerformLayout()
        Me._GB_Gen.ResumeLayout(False)
        Me._GB_Gen.PerformLayout()
        Me._GB_GrgY.ResumeLayout(False)
        Me._GB_GrgY.PerformLayout()
        Me._GB_Hatch.ResumeLayout(False)
        Me._GB_Hatch.PerformLayout()
        Me._GB_Intv.ResumeLayout(False)
        Me._GB_Intv.PerformLayout()
        Me._GB_Jiho.ResumeLayout(False)
        Me._GB_Jiho.PerformLayout()
        Me._GB_Mark.ResumeLayout(False)
        Me._GB_Mark.PerformLayout()
        Me._GB_Message.ResumeLayout(False)
        Me._TC_Message.ResumeLayout(False)
        Me._TP_Scd.ResumeLayout(False)
        Me._TP_Scd.PerformLayout()
        Me._GB_Style_Msg_Scd.ResumeLayout(False)
        Me._GB_Style_Msg_Scd.PerformLayout()
        Me._TP_Timer.ResumeLayout(False)
        Me._TP_Timer.PerformLayout()
        Me._GB_Style_Msg_Timer.ResumeLayout(False)
        Me._GB_Style_Msg_Timer.PerformLayout()
        Me._GB_MP3.ResumeLayout(False)
        Me._GB_MP3.PerformLayout()
        Me._GB_Notice.ResumeLayout(False)
        Me._GB_Notice.PerformLayout()
        Me._GB_PosMod.ResumeLayout(False)
        Me._GB_PosMod.PerformLayout()
        Me._GB_Scd.ResumeLayout(False)
        Me._GB_Scd.PerformLayout()
        Me._GB_Spot.ResumeLayout(False)
        Me._GB_Spot.PerformLayout()
        Me._GB_Style_Weather.ResumeLayout(False)
        Me._GB_Style_Weather.PerformLayout()
        Me._GB_Task.ResumeLayout(False)
        Me._GB_Task.PerformLayout()
        Me._GB_Weather.ResumeLayout(False)
        Me._GB_Weather.PerformLayout()
        Me._P.ResumeLayout(False)
        Me._P_DftMemo.ResumeLayout(False)
        Me._P_DftMemo.PerformLayout()
        Me._P_HoliD.ResumeLayout(False)
        Me._P_HoliD.PerformLayout()
        Me._P_Intv.ResumeLayout(False)
        Me._P_MP3Vol.ResumeLayout(False)
        Me._P_MP3Vol.PerformLayout()
        Me._P_ReadMe.ResumeLayout(False)
        Me._P_ReadMe.PerformLayout()
        Me._P_SplD.ResumeLayout(False)
        Me._P_SplD.PerformLayout()
        Me._SC1.Panel1.ResumeLayout(False)
        Me._SC1.Panel2.ResumeLayout(False)
        Me._SC1.ResumeLayout(False)
        Me._SC2.Panel1.ResumeLayout(False)
        Me._SC2.Panel1.PerformLayout()
        Me._SC2.Panel2.ResumeLayout(False)
        Me._SC2.ResumeLayout(False)
        Me._SC4.Panel1.ResumeLayout(False)
        Me._SC4.Panel2.ResumeLayout(False)
        Me._SC4.ResumeLayout(False)
        Me._SC3.Panel1.ResumeLayout(False)
        Me._SC3.Panel2.ResumeLayout(False)
        Me._SC3.ResumeLayout(False)
        Me._TC.ResumeLayout(False)
        Me._TP_Task.ResumeLayout(False)
        Me._TP_Task.PerformLayout()
        Me._TP_Intv.ResumeLayout(False)
        Me._TP_PlayList.ResumeLayout(False)
        Me._TP_Style.ResumeLayout(False)
        Me._TP_Style.PerformLayout()
        Me._TP_Style2.ResumeLayout(False)
        Me._TP_Style2.PerformLayout()
        Me._TP_Other.ResumeLayout(False)
        Me._TP_Other.PerformLayout()
        Me._TP_DftMemo.ResumeLayout(False)
        Me._TP_DftMemo.PerformLayout()
        Me._TP_HoliD.ResumeLayout(False)
        Me._TP_HoliD.PerformLayout()
        Me._TP_SplD.ResumeLayout(False)
        Me._TP_SplD.PerformLayout()
        Me._TP_Readme.ResumeLayout(False)
        Me._TP_Readme.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
