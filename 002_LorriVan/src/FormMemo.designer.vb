<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormMemo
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

    Friend WithEvents _B_Add As System.Windows.Forms.Button
    Friend WithEvents _B_Close As System.Windows.Forms.Button
    Friend WithEvents _B_Clr As System.Windows.Forms.Button
    Friend WithEvents _B_Del As System.Windows.Forms.Button
    Friend WithEvents _B_Upd As System.Windows.Forms.Button
    Friend WithEvents _ChkB_Rng As System.Windows.Forms.CheckBox
    Friend WithEvents _L01 As System.Windows.Forms.Label
    Friend WithEvents _LB_Memo As System.Windows.Forms.ListBox
    Friend WithEvents _P As System.Windows.Forms.Panel
    Friend WithEvents _TB_Data As System.Windows.Forms.TextBox
    Friend WithEvents _TB_Memo As System.Windows.Forms.TextBox
    Friend WithEvents _TT06 As System.Windows.Forms.ToolTip
    Friend WithEvents _UD_End As OzUD.OzUD
    Friend WithEvents _UD_Start As OzUD.OzUD
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMemo))
        Me._B_Add = New System.Windows.Forms.Button
        Me._B_Close = New System.Windows.Forms.Button
        Me._B_Clr = New System.Windows.Forms.Button
        Me._B_Del = New System.Windows.Forms.Button
        Me._B_Upd = New System.Windows.Forms.Button
        Me._ChkB_Rng = New System.Windows.Forms.CheckBox
        Me._L01 = New System.Windows.Forms.Label
        Me._LB_Memo = New System.Windows.Forms.ListBox
        Me._P = New System.Windows.Forms.Panel
        Me._TB_Data = New System.Windows.Forms.TextBox
        Me._UD_Start = New OzUD.OzUD
        Me._UD_End = New OzUD.OzUD
        Me._TB_Memo = New System.Windows.Forms.TextBox
        Me._TT06 = New System.Windows.Forms.ToolTip(Me.components)
        Me._P.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Add
        '
        Me._B_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Add.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Add.Location = New System.Drawing.Point(175, 79)
        Me._B_Add.Name = "_B_Add"
        Me._B_Add.Size = New System.Drawing.Size(76, 24)
        Me._B_Add.TabIndex = 10
        Me._B_Add.Text = "追加"
        '
        '_B_Close
        '
        Me._B_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Close.Location = New System.Drawing.Point(403, 79)
        Me._B_Close.Name = "_B_Close"
        Me._B_Close.Size = New System.Drawing.Size(76, 24)
        Me._B_Close.TabIndex = 13
        Me._B_Close.Text = "閉じる"
        '
        '_B_Clr
        '
        Me._B_Clr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Clr.Location = New System.Drawing.Point(99, 79)
        Me._B_Clr.Name = "_B_Clr"
        Me._B_Clr.Size = New System.Drawing.Size(76, 24)
        Me._B_Clr.TabIndex = 9
        Me._B_Clr.Text = "クリア"
        '
        '_B_Del
        '
        Me._B_Del.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Del.Enabled = False
        Me._B_Del.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Del.Location = New System.Drawing.Point(327, 79)
        Me._B_Del.Name = "_B_Del"
        Me._B_Del.Size = New System.Drawing.Size(76, 24)
        Me._B_Del.TabIndex = 12
        Me._B_Del.Text = "削除"
        '
        '_B_Upd
        '
        Me._B_Upd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Upd.Enabled = False
        Me._B_Upd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Upd.Location = New System.Drawing.Point(251, 79)
        Me._B_Upd.Name = "_B_Upd"
        Me._B_Upd.Size = New System.Drawing.Size(76, 24)
        Me._B_Upd.TabIndex = 11
        Me._B_Upd.Text = "更新"
        '
        '_ChkB_Rng
        '
        Me._ChkB_Rng.AutoSize = True
        Me._ChkB_Rng.Location = New System.Drawing.Point(7, 56)
        Me._ChkB_Rng.Name = "_ChkB_Rng"
        Me._ChkB_Rng.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Rng.TabIndex = 4
        Me._ChkB_Rng.Text = "期間"
        Me._ChkB_Rng.UseVisualStyleBackColor = True
        Me._ChkB_Rng.Visible = False
        '
        '_L01
        '
        Me._L01.AutoSize = True
        Me._L01.Location = New System.Drawing.Point(186, 58)
        Me._L01.Name = "_L01"
        Me._L01.Size = New System.Drawing.Size(17, 12)
        Me._L01.TabIndex = 12
        Me._L01.Text = "～"
        Me._L01.Visible = False
        '
        '_LB_Memo
        '
        Me._LB_Memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LB_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LB_Memo.ItemHeight = 19
        Me._LB_Memo.Location = New System.Drawing.Point(0, 0)
        Me._LB_Memo.Name = "_LB_Memo"
        Me._LB_Memo.Size = New System.Drawing.Size(481, 156)
        Me._LB_Memo.TabIndex = 1
        '
        '_P
        '
        Me._P.Controls.Add(Me._B_Clr)
        Me._P.Controls.Add(Me._TB_Data)
        Me._P.Controls.Add(Me._ChkB_Rng)
        Me._P.Controls.Add(Me._UD_Start)
        Me._P.Controls.Add(Me._UD_End)
        Me._P.Controls.Add(Me._L01)
        Me._P.Controls.Add(Me._TB_Memo)
        Me._P.Controls.Add(Me._B_Close)
        Me._P.Controls.Add(Me._B_Del)
        Me._P.Controls.Add(Me._B_Upd)
        Me._P.Controls.Add(Me._B_Add)
        Me._P.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P.Location = New System.Drawing.Point(0, 163)
        Me._P.Name = "_P"
        Me._P.Size = New System.Drawing.Size(481, 104)
        Me._P.TabIndex = 59
        '
        '_TB_Data
        '
        Me._TB_Data.AllowDrop = True
        Me._TB_Data.BackColor = System.Drawing.Color.White
        Me._TB_Data.Dock = System.Windows.Forms.DockStyle.Top
        Me._TB_Data.Enabled = False
        Me._TB_Data.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Data.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._TB_Data.Location = New System.Drawing.Point(0, 26)
        Me._TB_Data.Name = "_TB_Data"
        Me._TB_Data.ReadOnly = True
        Me._TB_Data.Size = New System.Drawing.Size(481, 26)
        Me._TB_Data.TabIndex = 3
        '
        '_UD_Start
        '
        Me._UD_Start.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Start.AllowKeyInput = True
        Me._UD_Start.AutoIncrement = True
        Me._UD_Start.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Start.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Start.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._UD_Start.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Left
        Me._UD_Start.DecimalPlaces = 0
        Me._UD_Start.Enabled = False
        Me._UD_Start.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_Start.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Start.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Start.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Start.InputType = OzUD.OzUD.EnumInputType.DateTime
        Me._UD_Start.InsertMode = False
        Me._UD_Start.IntDate = 20201228
        Me._UD_Start.IntTime = 103357
        Me._UD_Start.Location = New System.Drawing.Point(55, 54)
        Me._UD_Start.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Start.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_Start.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me._UD_Start.Name = "_UD_Start"
        Me._UD_Start.PaddingZeroLength = 0
        Me._UD_Start.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Start.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Start.Size = New System.Drawing.Size(131, 22)
        Me._UD_Start.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Start.TabIndex = 5
        Me._UD_Start.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Start.ThousandsSeparator = False
        Me._UD_Start.Value = New Decimal(New Integer() {1996910269, 4703, 0, 393216})
        Me._UD_Start.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Value
        Me._UD_Start.Visible = False
        '
        '_UD_End
        '
        Me._UD_End.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_End.AllowKeyInput = True
        Me._UD_End.AutoIncrement = True
        Me._UD_End.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_End.BackColor = System.Drawing.SystemColors.Window
        Me._UD_End.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._UD_End.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Left
        Me._UD_End.DecimalPlaces = 0
        Me._UD_End.Enabled = False
        Me._UD_End.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_End.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_End.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_End.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_End.InputType = OzUD.OzUD.EnumInputType.DateTime
        Me._UD_End.InsertMode = False
        Me._UD_End.IntDate = 20201228
        Me._UD_End.IntTime = 103323
        Me._UD_End.Location = New System.Drawing.Point(203, 54)
        Me._UD_End.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_End.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_End.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me._UD_End.Name = "_UD_End"
        Me._UD_End.PaddingZeroLength = 0
        Me._UD_End.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_End.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_End.Size = New System.Drawing.Size(131, 22)
        Me._UD_End.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_End.TabIndex = 6
        Me._UD_End.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_End.ThousandsSeparator = False
        Me._UD_End.Value = New Decimal(New Integer() {1996910235, 4703, 0, 393216})
        Me._UD_End.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Value
        Me._UD_End.Visible = False
        '
        '_TB_Memo
        '
        Me._TB_Memo.AllowDrop = True
        Me._TB_Memo.Dock = System.Windows.Forms.DockStyle.Top
        Me._TB_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Memo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._TB_Memo.Location = New System.Drawing.Point(0, 0)
        Me._TB_Memo.Name = "_TB_Memo"
        Me._TB_Memo.Size = New System.Drawing.Size(481, 26)
        Me._TB_Memo.TabIndex = 2
        Me._TT06.SetToolTip(Me._TB_Memo, "編集エリア")
        '
        'FormMemo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.ControlBox = False
        Me.Controls.Add(Me._LB_Memo)
        Me.Controls.Add(Me._P)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 250)
        Me.Name = "FormMemo"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "メモ処理"
        Me.TopMost = True
        Me._P.ResumeLayout(False)
        Me._P.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
