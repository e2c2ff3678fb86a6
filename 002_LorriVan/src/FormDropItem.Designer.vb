<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDropItem
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDropItem))
        Me._B_Cnl = New System.Windows.Forms.Button()
        Me._B_OK = New System.Windows.Forms.Button()
        Me._RB_Task = New System.Windows.Forms.RadioButton()
        Me._RB_Tmp = New System.Windows.Forms.RadioButton()
        Me._TB_DropItem = New System.Windows.Forms.TextBox()
        Me._UD_Time = New OzUD.OzUD()
        Me.SuspendLayout()
        '
        '_B_Cnl
        '
        Me._B_Cnl.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._B_Cnl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Cnl.AutoSize = True
        Me._B_Cnl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_Cnl.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Cnl.ForeColor = System.Drawing.Color.Black
        Me._B_Cnl.Location = New System.Drawing.Point(251, 82)
        Me._B_Cnl.Name = "_B_Cnl"
        Me._B_Cnl.Size = New System.Drawing.Size(80, 26)
        Me._B_Cnl.TabIndex = 13
        Me._B_Cnl.TabStop = False
        Me._B_Cnl.Text = "キャンセル"
        Me._B_Cnl.UseVisualStyleBackColor = True
        '
        '_B_OK
        '
        Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_OK.AutoSize = True
        Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK.ForeColor = System.Drawing.Color.Red
        Me._B_OK.Location = New System.Drawing.Point(164, 82)
        Me._B_OK.Name = "_B_OK"
        Me._B_OK.Size = New System.Drawing.Size(79, 26)
        Me._B_OK.TabIndex = 12
        Me._B_OK.Text = "OK"
        Me._B_OK.UseVisualStyleBackColor = True
        '
        '_RB_Task
        '
        Me._RB_Task.AutoSize = True
        Me._RB_Task.Checked = True
        Me._RB_Task.Location = New System.Drawing.Point(157, 12)
        Me._RB_Task.Name = "_RB_Task"
        Me._RB_Task.Size = New System.Drawing.Size(80, 16)
        Me._RB_Task.TabIndex = 16
        Me._RB_Task.TabStop = True
        Me._RB_Task.Text = "予定に追加"
        Me._RB_Task.UseVisualStyleBackColor = True
        '
        '_RB_Tmp
        '
        Me._RB_Tmp.AutoSize = True
        Me._RB_Tmp.Location = New System.Drawing.Point(240, 12)
        Me._RB_Tmp.Name = "_RB_Tmp"
        Me._RB_Tmp.Size = New System.Drawing.Size(83, 16)
        Me._RB_Tmp.TabIndex = 17
        Me._RB_Tmp.Text = "一時タイマー"
        Me._RB_Tmp.UseVisualStyleBackColor = True
        '
        '_TB_DropItem
        '
        Me._TB_DropItem.AcceptsReturn = True
        Me._TB_DropItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_DropItem.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_DropItem.Location = New System.Drawing.Point(6, 37)
        Me._TB_DropItem.Multiline = True
        Me._TB_DropItem.Name = "_TB_DropItem"
        Me._TB_DropItem.Size = New System.Drawing.Size(325, 38)
        Me._TB_DropItem.TabIndex = 14
        '
        '_UD_Time
        '
        Me._UD_Time.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Time.AllowKeyInput = True
        Me._UD_Time.AutoIncrement = True
        Me._UD_Time.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Time.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Time.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Default
        Me._UD_Time.DecimalPlaces = 0
        Me._UD_Time.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_Time.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Time.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Time.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Time.InputType = OzUD.OzUD.EnumInputType.Time
        Me._UD_Time.InsertMode = False
        Me._UD_Time.IntDate = 0
        Me._UD_Time.IntTime = 0
        Me._UD_Time.Location = New System.Drawing.Point(6, 6)
        Me._UD_Time.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Time.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Time.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Time.Name = "_UD_Time"
        Me._UD_Time.PaddingZeroLength = 0
        Me._UD_Time.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Time.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Time.Size = New System.Drawing.Size(141, 28)
        Me._UD_Time.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Time.TabIndex = 15
        Me._UD_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Time.ThousandsSeparator = False
        Me._UD_Time.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Time.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.Default
        '
        'FormDropItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(335, 111)
        Me.ControlBox = False
        Me.Controls.Add(Me._RB_Tmp)
        Me.Controls.Add(Me._RB_Task)
        Me.Controls.Add(Me._UD_Time)
        Me.Controls.Add(Me._TB_DropItem)
        Me.Controls.Add(Me._B_Cnl)
        Me.Controls.Add(Me._B_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormDropItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ドロップアイテムの登録"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _B_Cnl As System.Windows.Forms.Button
    Friend WithEvents _B_OK As System.Windows.Forms.Button
    Friend WithEvents _RB_Task As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_Tmp As System.Windows.Forms.RadioButton
    Friend WithEvents _TB_DropItem As System.Windows.Forms.TextBox
    Friend WithEvents _UD_Time As OzUD.OzUD
End Class
