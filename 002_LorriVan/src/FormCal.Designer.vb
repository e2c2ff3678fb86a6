<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCal
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents _B_Close As System.Windows.Forms.Button
    Friend WithEvents _Cal As OzCalendar.OzCalendar
    Friend WithEvents _CMS_Cal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _MI_CallScd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_MemoEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_MemoSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_PicSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_ScdEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _P_CalBase As System.Windows.Forms.Panel
    Friend WithEvents _Sep_01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep_02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _TT_Cal As System.Windows.Forms.ToolTip

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCal))
        Me._B_Close = New System.Windows.Forms.Button()
        Me._Cal = New OzCalendar.OzCalendar()
        Me._CMS_Cal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_ScdEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_MemoEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_MemoSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me._Sep_01 = New System.Windows.Forms.ToolStripSeparator()
        Me._MI_CallScd = New System.Windows.Forms.ToolStripMenuItem()
        Me._Sep_02 = New System.Windows.Forms.ToolStripSeparator()
        Me._MI_PicSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me._P_CalBase = New System.Windows.Forms.Panel()
        Me._TT_Cal = New System.Windows.Forms.ToolTip(Me.components)
        Me._CMS_Cal.SuspendLayout()
        Me._P_CalBase.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Close
        '
        Me._B_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Close.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Close.Location = New System.Drawing.Point(552, 443)
        Me._B_Close.Name = "_B_Close"
        Me._B_Close.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._B_Close.Size = New System.Drawing.Size(46, 33)
        Me._B_Close.TabIndex = 49
        Me._B_Close.Text = "閉じる"
        Me._B_Close.UseVisualStyleBackColor = True
        '
        '_Cal
        '
        Me._Cal.ActiveDate = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me._Cal.ActiveDateBackColor = System.Drawing.Color.Orange
        Me._Cal.ActiveDateColor = System.Drawing.Color.Magenta
        Me._Cal.AllowDrop = True
        Me._Cal.AllowImageDrop = True
        Me._Cal.BackColor = System.Drawing.Color.LightGray
        Me._Cal.BackImageFile = Nothing
        Me._Cal.BackImageOuterFit = False
        Me._Cal.ButtonVisible = True
        Me._Cal.CellImageOuterFit = True
        Me._Cal.CellImageOverColor = False
        Me._Cal.ContextMenuStrip = Me._CMS_Cal
        Me._Cal.DateFont = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cal.DateForeColor = System.Drawing.Color.Black
        Me._Cal.DateShadowColor = System.Drawing.Color.White
        Me._Cal.DateShadowEnabled = False
        Me._Cal.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Cal.DoubleClickEnabled = False
        Me._Cal.EnableActiveDateBackColor = True
        Me._Cal.EnableTodayBackColor = True
        Me._Cal.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cal.GridEnabled = False
        Me._Cal.HeaderBackColor = System.Drawing.Color.LightGray
        Me._Cal.HeaderFont = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cal.HeaderForeColor = System.Drawing.Color.Black
        Me._Cal.HolidayText = True
        Me._Cal.HorizontalLineOnly = False
        Me._Cal.InvalidDateBackColor = System.Drawing.Color.Gray
        Me._Cal.InvalidDateForeColor = System.Drawing.Color.LightGray
        Me._Cal.InvalidSaturdayForeColor = System.Drawing.Color.MidnightBlue
        Me._Cal.InvalidSundayForeColor = System.Drawing.Color.DarkRed
        Me._Cal.JapaneseCalendar = True
        Me._Cal.JapaneseHeader = True
        Me._Cal.Location = New System.Drawing.Point(0, 0)
        Me._Cal.Margin = New System.Windows.Forms.Padding(0)
        Me._Cal.MarkFont = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cal.MaxCals = 1
        Me._Cal.MaxColumns = 1
        Me._Cal.MaxRows = 1
        Me._Cal.MonthOrientation = System.Windows.Forms.Orientation.Horizontal
        Me._Cal.MultiSelect = False
        Me._Cal.Name = "_Cal"
        Me._Cal.Opacity = CType(100, Short)
        Me._Cal.PrintKeyEnabled = False
        Me._Cal.SaturdayForeColor = System.Drawing.Color.Blue
        Me._Cal.SeparatorColor = System.Drawing.Color.LightGray
        Me._Cal.SeparatorWidth = 1
        Me._Cal.ShowToolTip = False
        Me._Cal.Size = New System.Drawing.Size(600, 480)
        Me._Cal.StartYM = 202001
        Me._Cal.SundayForeColor = System.Drawing.Color.Red
        Me._Cal.SundayStart = True
        Me._Cal.TabIndex = 88
        Me._Cal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Cal.TextFont = New System.Drawing.Font("MS UI Gothic", 8.0!)
        Me._Cal.TitleBackColor = System.Drawing.Color.Blue
        Me._Cal.TitleFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._Cal.TitleForeColor = System.Drawing.Color.White
        Me._Cal.TodayBackColor = System.Drawing.Color.Pink
        Me._Cal.ValidDateBackColor = System.Drawing.Color.White
        Me._Cal.VerticalLineOnly = False
        '
        '_CMS_Cal
        '
        Me._CMS_Cal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_ScdEdit, Me._MI_MemoEdit, Me._MI_MemoSelect, Me._Sep_01, Me._MI_CallScd, Me._Sep_02, Me._MI_PicSelect, Me._MI_Preview})
        Me._CMS_Cal.Name = "_CMS_NI"
        Me._CMS_Cal.Size = New System.Drawing.Size(150, 148)
        '
        '_MI_ScdEdit
        '
        Me._MI_ScdEdit.Name = "_MI_ScdEdit"
        Me._MI_ScdEdit.Size = New System.Drawing.Size(149, 22)
        Me._MI_ScdEdit.Text = "予定処理"
        '
        '_MI_MemoEdit
        '
        Me._MI_MemoEdit.Name = "_MI_MemoEdit"
        Me._MI_MemoEdit.Size = New System.Drawing.Size(149, 22)
        Me._MI_MemoEdit.Text = "メモ処理"
        '
        '_MI_MemoSelect
        '
        Me._MI_MemoSelect.Name = "_MI_MemoSelect"
        Me._MI_MemoSelect.Size = New System.Drawing.Size(149, 22)
        Me._MI_MemoSelect.Text = "メモ選択"
        Me._MI_MemoSelect.Visible = False
        '
        '_Sep_01
        '
        Me._Sep_01.Name = "_Sep_01"
        Me._Sep_01.Size = New System.Drawing.Size(146, 6)
        '
        '_MI_CallScd
        '
        Me._MI_CallScd.Name = "_MI_CallScd"
        Me._MI_CallScd.Size = New System.Drawing.Size(149, 22)
        Me._MI_CallScd.Text = "予定表呼び出し"
        Me._MI_CallScd.Visible = False
        '
        '_Sep_02
        '
        Me._Sep_02.Name = "_Sep_02"
        Me._Sep_02.Size = New System.Drawing.Size(146, 6)
        Me._Sep_02.Visible = False
        '
        '_MI_PicSelect
        '
        Me._MI_PicSelect.Name = "_MI_PicSelect"
        Me._MI_PicSelect.Size = New System.Drawing.Size(149, 22)
        Me._MI_PicSelect.Text = "画像選択"
        '
        '_MI_Preview
        '
        Me._MI_Preview.Name = "_MI_Preview"
        Me._MI_Preview.Size = New System.Drawing.Size(149, 22)
        Me._MI_Preview.Text = "画像プレビュー"
        Me._MI_Preview.Visible = False
        '
        '_P_CalBase
        '
        Me._P_CalBase.Controls.Add(Me._B_Close)
        Me._P_CalBase.Controls.Add(Me._Cal)
        Me._P_CalBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me._P_CalBase.Location = New System.Drawing.Point(0, 0)
        Me._P_CalBase.Name = "_P_CalBase"
        Me._P_CalBase.Size = New System.Drawing.Size(600, 480)
        Me._P_CalBase.TabIndex = 4
        '
        '_TT_Cal
        '
        Me._TT_Cal.AutomaticDelay = 0
        Me._TT_Cal.AutoPopDelay = 30000
        Me._TT_Cal.InitialDelay = 0
        Me._TT_Cal.ReshowDelay = 0
        Me._TT_Cal.ShowAlways = True
        Me._TT_Cal.UseAnimation = False
        Me._TT_Cal.UseFading = False
        '
        'FormCal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me._P_CalBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormCal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "予定カレンダー"
        Me._CMS_Cal.ResumeLayout(False)
        Me._P_CalBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
