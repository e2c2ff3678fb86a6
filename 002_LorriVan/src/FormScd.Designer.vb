Partial Class FormScd
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormScd))
        Me._B_Add = New System.Windows.Forms.Button()
        Me._B_Del = New System.Windows.Forms.Button()
        Me._B_End = New System.Windows.Forms.Button()
        Me._B_Upd = New System.Windows.Forms.Button()
        Me._CbBx_Act1 = New ComboBoxEx()
        Me._CbBx_Act2 = New ComboBoxEx()
        Me._CbBx_Item = New System.Windows.Forms.ComboBox()
        Me._CH_Act1 = New System.Windows.Forms.ColumnHeader()
        Me._CH_Act2 = New System.Windows.Forms.ColumnHeader()
        Me._CH_ActData1 = New System.Windows.Forms.ColumnHeader()
        Me._CH_ActData2 = New System.Windows.Forms.ColumnHeader()
        Me._CH_Comment = New System.Windows.Forms.ColumnHeader()
        Me._CH_DtTm1 = New System.Windows.Forms.ColumnHeader()
        Me._CH_DtTm2 = New System.Windows.Forms.ColumnHeader()
        Me._CH_ID = New System.Windows.Forms.ColumnHeader()
        Me._CH_Item = New System.Windows.Forms.ColumnHeader()
        Me._CH_Mod = New System.Windows.Forms.ColumnHeader()
        Me._L1 = New System.Windows.Forms.Label()
        Me._LV_Scd = New System.Windows.Forms.ListView()
        Me._L_Data1 = New System.Windows.Forms.Label()
        Me._L_Data2 = New System.Windows.Forms.Label()
        Me._L_ID = New System.Windows.Forms.Label()
        Me._L_OldDtTm1 = New System.Windows.Forms.Label()
        Me._L_OldDtTm2 = New System.Windows.Forms.Label()
        Me._SC1 = New System.Windows.Forms.SplitContainer()
        Me._TB_Comment = New System.Windows.Forms.TextBox()
        Me._UD_Before = New OzUD.OzUD()
        Me._UD_DtTm1 = New OzUD.OzUD()
        Me._UD_DtTm2 = New OzUD.OzUD()
        Me._Sts = New System.Windows.Forms.StatusStrip()
        Me._StsTxt = New System.Windows.Forms.ToolStripStatusLabel()
        Me._B_Clr = New System.Windows.Forms.Button()
        Me._SC1.Panel1.SuspendLayout()
        Me._SC1.Panel2.SuspendLayout()
        Me._SC1.SuspendLayout()
        Me._Sts.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Add
        '
        Me._B_Add.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me._B_Add.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Add.Location = New System.Drawing.Point(107, 160)
        Me._B_Add.Name = "_B_Add"
        Me._B_Add.Size = New System.Drawing.Size(76, 26)
        Me._B_Add.TabIndex = 21
        Me._B_Add.Text = "追加"
        '
        '_B_Del
        '
        Me._B_Del.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me._B_Del.Enabled = False
        Me._B_Del.Location = New System.Drawing.Point(259, 160)
        Me._B_Del.Name = "_B_Del"
        Me._B_Del.Size = New System.Drawing.Size(76, 26)
        Me._B_Del.TabIndex = 23
        Me._B_Del.Text = "削除"
        '
        '_B_End
        '
        Me._B_End.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me._B_End.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_End.Location = New System.Drawing.Point(335, 160)
        Me._B_End.Name = "_B_End"
        Me._B_End.Size = New System.Drawing.Size(76, 26)
        Me._B_End.TabIndex = 24
        Me._B_End.Text = "閉じる"
        '
        '_B_Upd
        '
        Me._B_Upd.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me._B_Upd.Enabled = False
        Me._B_Upd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Upd.Location = New System.Drawing.Point(183, 160)
        Me._B_Upd.Name = "_B_Upd"
        Me._B_Upd.Size = New System.Drawing.Size(76, 26)
        Me._B_Upd.TabIndex = 22
        Me._B_Upd.Text = "更新"
        '
        '_CbBx_Act1
        '
        Me._CbBx_Act1.DisplayMember = "Text"
        Me._CbBx_Act1.DropDownWidth = 160
        Me._CbBx_Act1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Act1.Location = New System.Drawing.Point(96, 37)
        Me._CbBx_Act1.MaxDropDownItems = 10
        Me._CbBx_Act1.Name = "_CbBx_Act1"
        Me._CbBx_Act1.Size = New System.Drawing.Size(160, 27)
        Me._CbBx_Act1.TabIndex = 2
        Me._CbBx_Act1.ValueMember = "Index"
        '
        '_CbBx_Act2
        '
        Me._CbBx_Act2.DisplayMember = "Text"
        Me._CbBx_Act2.DropDownWidth = 160
        Me._CbBx_Act2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Act2.Location = New System.Drawing.Point(98, 96)
        Me._CbBx_Act2.MaxDropDownItems = 10
        Me._CbBx_Act2.Name = "_CbBx_Act2"
        Me._CbBx_Act2.Size = New System.Drawing.Size(160, 27)
        Me._CbBx_Act2.TabIndex = 8
        Me._CbBx_Act2.ValueMember = "Index"
        '
        '_CbBx_Item
        '
        Me._CbBx_Item.DropDownWidth = 200
        Me._CbBx_Item.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Item.Location = New System.Drawing.Point(4, 6)
        Me._CbBx_Item.MaxDropDownItems = 20
        Me._CbBx_Item.Name = "_CbBx_Item"
        Me._CbBx_Item.Size = New System.Drawing.Size(161, 27)
        Me._CbBx_Item.TabIndex = 1
        '
        '_CH_Act1
        '
        Me._CH_Act1.Text = "開始動作"
        Me._CH_Act1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_CH_Act2
        '
        Me._CH_Act2.Text = "終了動作"
        Me._CH_Act2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_CH_ActData1
        '
        Me._CH_ActData1.Text = "ﾃﾞｰﾀ"
        '
        '_CH_ActData2
        '
        Me._CH_ActData2.Text = "ﾃﾞｰﾀ"
        '
        '_CH_Comment
        '
        Me._CH_Comment.Text = "ｺﾒﾝﾄ"
        '
        '_CH_DtTm1
        '
        Me._CH_DtTm1.Text = "開始"
        '
        '_CH_DtTm2
        '
        Me._CH_DtTm2.Text = "終了"
        Me._CH_DtTm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_CH_ID
        '
        Me._CH_ID.Text = "ID"
        '
        '_CH_Item
        '
        Me._CH_Item.Text = "ｱｲﾃﾑ"
        Me._CH_Item.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_CH_Mod
        '
        Me._CH_Mod.Text = "予告"
        Me._CH_Mod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_L1
        '
        Me._L1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me._L1.AutoSize = True
        Me._L1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L1.Location = New System.Drawing.Point(326, 44)
        Me._L1.Name = "_L1"
        Me._L1.Size = New System.Drawing.Size(53, 16)
        Me._L1.TabIndex = 11
        Me._L1.Text = "分前に"
        '
        '_LV_Scd
        '
        Me._LV_Scd.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._CH_DtTm1, Me._CH_DtTm2, Me._CH_Item, Me._CH_Comment, Me._CH_Act1, Me._CH_ActData1, Me._CH_Mod, Me._CH_Act2, Me._CH_ActData2, Me._CH_ID})
        Me._LV_Scd.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LV_Scd.FullRowSelect = True
        Me._LV_Scd.Location = New System.Drawing.Point(0, 0)
        Me._LV_Scd.Name = "_LV_Scd"
        Me._LV_Scd.Size = New System.Drawing.Size(415, 162)
        Me._LV_Scd.TabIndex = 0
        Me._LV_Scd.UseCompatibleStateImageBehavior = False
        Me._LV_Scd.View = System.Windows.Forms.View.Details
        '
        '_L_Data1
        '
        Me._L_Data1.AllowDrop = True
        Me._L_Data1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me._L_Data1.BackColor = System.Drawing.Color.White
        Me._L_Data1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_Data1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Data1.ImeMode = System.Windows.Forms.ImeMode.On
        Me._L_Data1.Location = New System.Drawing.Point(3, 67)
        Me._L_Data1.Name = "_L_Data1"
        Me._L_Data1.Size = New System.Drawing.Size(404, 26)
        Me._L_Data1.TabIndex = 6
        '
        '_L_Data2
        '
        Me._L_Data2.AllowDrop = True
        Me._L_Data2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me._L_Data2.BackColor = System.Drawing.Color.White
        Me._L_Data2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_Data2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Data2.ImeMode = System.Windows.Forms.ImeMode.On
        Me._L_Data2.Location = New System.Drawing.Point(3, 126)
        Me._L_Data2.Name = "_L_Data2"
        Me._L_Data2.Size = New System.Drawing.Size(404, 26)
        Me._L_Data2.TabIndex = 9
        '
        '_L_ID
        '
        Me._L_ID.AutoSize = True
        Me._L_ID.Location = New System.Drawing.Point(17, 161)
        Me._L_ID.Name = "_L_ID"
        Me._L_ID.Size = New System.Drawing.Size(0, 12)
        Me._L_ID.TabIndex = 24
        Me._L_ID.Visible = False
        '
        '_L_OldDtTm1
        '
        Me._L_OldDtTm1.AutoSize = True
        Me._L_OldDtTm1.Location = New System.Drawing.Point(9, 163)
        Me._L_OldDtTm1.Name = "_L_OldDtTm1"
        Me._L_OldDtTm1.Size = New System.Drawing.Size(9, 12)
        Me._L_OldDtTm1.TabIndex = 25
        Me._L_OldDtTm1.Text = "_"
        Me._L_OldDtTm1.Visible = False
        '
        '_L_OldDtTm2
        '
        Me._L_OldDtTm2.AutoSize = True
        Me._L_OldDtTm2.Location = New System.Drawing.Point(24, 165)
        Me._L_OldDtTm2.Name = "_L_OldDtTm2"
        Me._L_OldDtTm2.Size = New System.Drawing.Size(9, 12)
        Me._L_OldDtTm2.TabIndex = 26
        Me._L_OldDtTm2.Text = "_"
        Me._L_OldDtTm2.Visible = False
        '
        '_SC1
        '
        Me._SC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC1.Location = New System.Drawing.Point(0, 0)
        Me._SC1.Name = "_SC1"
        Me._SC1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC1.Panel1
        '
        Me._SC1.Panel1.Controls.Add(Me._LV_Scd)
        '
        '_SC1.Panel2
        '
        Me._SC1.Panel2.Controls.Add(Me._B_Clr)
        Me._SC1.Panel2.Controls.Add(Me._B_Add)
        Me._SC1.Panel2.Controls.Add(Me._B_Del)
        Me._SC1.Panel2.Controls.Add(Me._B_End)
        Me._SC1.Panel2.Controls.Add(Me._B_Upd)
        Me._SC1.Panel2.Controls.Add(Me._CbBx_Act1)
        Me._SC1.Panel2.Controls.Add(Me._CbBx_Act2)
        Me._SC1.Panel2.Controls.Add(Me._CbBx_Item)
        Me._SC1.Panel2.Controls.Add(Me._TB_Comment)
        Me._SC1.Panel2.Controls.Add(Me._UD_Before)
        Me._SC1.Panel2.Controls.Add(Me._UD_DtTm1)
        Me._SC1.Panel2.Controls.Add(Me._UD_DtTm2)
        Me._SC1.Panel2.Controls.Add(Me._L1)
        Me._SC1.Panel2.Controls.Add(Me._L_Data1)
        Me._SC1.Panel2.Controls.Add(Me._L_Data2)
        Me._SC1.Panel2.Controls.Add(Me._L_ID)
        Me._SC1.Panel2.Controls.Add(Me._L_OldDtTm1)
        Me._SC1.Panel2.Controls.Add(Me._L_OldDtTm2)
        Me._SC1.Size = New System.Drawing.Size(415, 356)
        Me._SC1.SplitterDistance = 162
        Me._SC1.TabIndex = 62
        '
        '_TB_Comment
        '
        Me._TB_Comment.AcceptsReturn = True
        Me._TB_Comment.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me._TB_Comment.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Comment.ImeMode = System.Windows.Forms.ImeMode.On
        Me._TB_Comment.Location = New System.Drawing.Point(170, 5)
        Me._TB_Comment.Multiline = True
        Me._TB_Comment.Name = "_TB_Comment"
        Me._TB_Comment.Size = New System.Drawing.Size(236, 28)
        Me._TB_Comment.TabIndex = 2
        '
        '_UD_Before
        '
        Me._UD_Before.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Before.AllowKeyInput = True
        Me._UD_Before.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me._UD_Before.AutoIncrement = True
        Me._UD_Before.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Before.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Before.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Default
        Me._UD_Before.DecimalPlaces = 0
        Me._UD_Before.Enabled = False
        Me._UD_Before.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_Before.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Before.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Before.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Before.InputType = OzUD.OzUD.EnumInputType.Numeric
        Me._UD_Before.InsertMode = False
        Me._UD_Before.IntDate = 0
        Me._UD_Before.IntTime = 0
        Me._UD_Before.Location = New System.Drawing.Point(262, 37)
        Me._UD_Before.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Before.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me._UD_Before.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Before.Name = "_UD_Before"
        Me._UD_Before.PaddingZeroLength = 0
        Me._UD_Before.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Before.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Before.Size = New System.Drawing.Size(60, 26)
        Me._UD_Before.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Before.TabIndex = 5
        Me._UD_Before.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Before.ThousandsSeparator = False
        Me._UD_Before.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Before.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Default
        '
        '_UD_DtTm1
        '
        Me._UD_DtTm1.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_DtTm1.AllowKeyInput = False
        Me._UD_DtTm1.AutoIncrement = True
        Me._UD_DtTm1.BackColor = System.Drawing.SystemColors.Window
        Me._UD_DtTm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_DtTm1.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Default
        Me._UD_DtTm1.DecimalPlaces = 0
        Me._UD_DtTm1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_DtTm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_DtTm1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_DtTm1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DtTm1.InputType = OzUD.OzUD.EnumInputType.DateTime
        Me._UD_DtTm1.InsertMode = False
        Me._UD_DtTm1.IntDate = 0
        Me._UD_DtTm1.IntTime = 0
        Me._UD_DtTm1.Location = New System.Drawing.Point(4, 39)
        Me._UD_DtTm1.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_DtTm1.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_DtTm1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DtTm1.Name = "_UD_DtTm1"
        Me._UD_DtTm1.PaddingZeroLength = 0
        Me._UD_DtTm1.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DtTm1.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_DtTm1.Size = New System.Drawing.Size(89, 24)
        Me._UD_DtTm1.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_DtTm1.TabIndex = 3
        Me._UD_DtTm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_DtTm1.ThousandsSeparator = False
        Me._UD_DtTm1.Value = New Decimal(New Integer() {1, 0, 0, 458752})
        Me._UD_DtTm1.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Default
        '
        '_UD_DtTm2
        '
        Me._UD_DtTm2.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_DtTm2.AllowKeyInput = False
        Me._UD_DtTm2.AutoIncrement = True
        Me._UD_DtTm2.BackColor = System.Drawing.SystemColors.Window
        Me._UD_DtTm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_DtTm2.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Default
        Me._UD_DtTm2.DecimalPlaces = 0
        Me._UD_DtTm2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_DtTm2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_DtTm2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_DtTm2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DtTm2.InputType = OzUD.OzUD.EnumInputType.DateTime
        Me._UD_DtTm2.InsertMode = False
        Me._UD_DtTm2.IntDate = 0
        Me._UD_DtTm2.IntTime = 0
        Me._UD_DtTm2.Location = New System.Drawing.Point(4, 98)
        Me._UD_DtTm2.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_DtTm2.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_DtTm2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DtTm2.Name = "_UD_DtTm2"
        Me._UD_DtTm2.PaddingZeroLength = 0
        Me._UD_DtTm2.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DtTm2.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_DtTm2.Size = New System.Drawing.Size(89, 24)
        Me._UD_DtTm2.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_DtTm2.TabIndex = 7
        Me._UD_DtTm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_DtTm2.ThousandsSeparator = False
        Me._UD_DtTm2.Value = New Decimal(New Integer() {1, 0, 0, 458752})
        Me._UD_DtTm2.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Default
        '
        '_Sts
        '
        Me._Sts.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Sts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StsTxt})
        Me._Sts.Location = New System.Drawing.Point(0, 356)
        Me._Sts.Name = "_Sts"
        Me._Sts.Size = New System.Drawing.Size(415, 22)
        Me._Sts.TabIndex = 61
        '
        '_StsTxt
        '
        Me._StsTxt.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StsTxt.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me._StsTxt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._StsTxt.Name = "_StsTxt"
        Me._StsTxt.Size = New System.Drawing.Size(400, 17)
        Me._StsTxt.Spring = True
        '
        '_B_Clr
        '
        Me._B_Clr.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me._B_Clr.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Clr.Location = New System.Drawing.Point(31, 160)
        Me._B_Clr.Name = "_B_Clr"
        Me._B_Clr.Size = New System.Drawing.Size(76, 26)
        Me._B_Clr.TabIndex = 20
        Me._B_Clr.Text = "クリア"
        '
        'FormScd
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(415, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me._SC1)
        Me.Controls.Add(Me._Sts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(410, 370)
        Me.Name = "FormScd"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "予定メンテ"
        Me.TopMost = True
        Me._SC1.Panel1.ResumeLayout(False)
        Me._SC1.Panel2.ResumeLayout(False)
        Me._SC1.Panel2.PerformLayout()
        Me._SC1.ResumeLayout(False)
        Me._Sts.ResumeLayout(False)
        Me._Sts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _B_Add As System.Windows.Forms.Button
    Friend WithEvents _B_Del As System.Windows.Forms.Button
    Friend WithEvents _B_End As System.Windows.Forms.Button
    Friend WithEvents _B_Upd As System.Windows.Forms.Button
    Friend WithEvents _CbBx_Act1 As ComboBoxEx
    Friend WithEvents _CbBx_Act2 As ComboBoxEx
    Friend WithEvents _CbBx_Item As System.Windows.Forms.ComboBox
    Friend WithEvents _CH_Act1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_Act2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_ActData1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_ActData2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_Comment As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_DtTm1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_DtTm2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents _CH_Mod As System.Windows.Forms.ColumnHeader
    Friend WithEvents _L1 As System.Windows.Forms.Label
    Friend WithEvents _LV_Scd As System.Windows.Forms.ListView
    Friend WithEvents _L_Data1 As System.Windows.Forms.Label
    Friend WithEvents _L_Data2 As System.Windows.Forms.Label
    Friend WithEvents _L_ID As System.Windows.Forms.Label
    Friend WithEvents _L_OldDtTm1 As System.Windows.Forms.Label
    Friend WithEvents _L_OldDtTm2 As System.Windows.Forms.Label
    Friend WithEvents _SC1 As System.Windows.Forms.SplitContainer
    Friend WithEvents _Sts As System.Windows.Forms.StatusStrip
    Friend WithEvents _StsTxt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _TB_Comment As System.Windows.Forms.TextBox
    Friend WithEvents _UD_Before As OzUD.OzUD
    Friend WithEvents _UD_DtTm1 As OzUD.OzUD
    Friend WithEvents _B_Clr As System.Windows.Forms.Button
    Friend WithEvents _UD_DtTm2 As OzUD.OzUD
End Class
