<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStopW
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

    Friend WithEvents _B_Close As System.Windows.Forms.Button
    Friend WithEvents _B_Reset1 As System.Windows.Forms.Button
    Friend WithEvents _B_Reset2 As System.Windows.Forms.Button
    Friend WithEvents _B_Start1 As System.Windows.Forms.Button
    Friend WithEvents _B_Start2 As System.Windows.Forms.Button
    Friend WithEvents _L_Time1 As System.Windows.Forms.Label
    Friend WithEvents _L_Time2 As System.Windows.Forms.Label
    Friend WithEvents _ChkB_MinRead As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_SecRead As System.Windows.Forms.CheckBox
    Friend WithEvents _Tim1 As System.Timers.Timer
    Friend WithEvents _ChkB_Flip As System.Windows.Forms.CheckBox
    Friend WithEvents _TT_SW As System.Windows.Forms.ToolTip
    Friend WithEvents _ChkB_Reset As System.Windows.Forms.CheckBox
    Friend WithEvents _Tim2 As System.Timers.Timer

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStopW))
        Me._B_Close = New System.Windows.Forms.Button
        Me._B_Reset1 = New System.Windows.Forms.Button
        Me._B_Reset2 = New System.Windows.Forms.Button
        Me._B_Start1 = New System.Windows.Forms.Button
        Me._B_Start2 = New System.Windows.Forms.Button
        Me._L_Time1 = New System.Windows.Forms.Label
        Me._L_Time2 = New System.Windows.Forms.Label
        Me._ChkB_MinRead = New System.Windows.Forms.CheckBox
        Me._ChkB_SecRead = New System.Windows.Forms.CheckBox
        Me._Tim1 = New System.Timers.Timer
        Me._Tim2 = New System.Timers.Timer
        Me._ChkB_Flip = New System.Windows.Forms.CheckBox
        Me._TT_SW = New System.Windows.Forms.ToolTip(Me.components)
        Me._ChkB_Reset = New System.Windows.Forms.CheckBox
        CType(Me._Tim1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Tim2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_B_Close
        '
        Me._B_Close.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._B_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._B_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_Close.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Close.ForeColor = System.Drawing.Color.Black
        Me._B_Close.Location = New System.Drawing.Point(188, 233)
        Me._B_Close.Name = "_B_Close"
        Me._B_Close.Size = New System.Drawing.Size(80, 30)
        Me._B_Close.TabIndex = 20
        Me._B_Close.TabStop = False
        Me._B_Close.Text = "閉じる"
        Me._B_Close.UseVisualStyleBackColor = True
        '
        '_B_Reset1
        '
        Me._B_Reset1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._B_Reset1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Reset1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_Reset1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Reset1.ForeColor = System.Drawing.Color.Black
        Me._B_Reset1.Location = New System.Drawing.Point(188, 57)
        Me._B_Reset1.Name = "_B_Reset1"
        Me._B_Reset1.Size = New System.Drawing.Size(73, 56)
        Me._B_Reset1.TabIndex = 3
        Me._B_Reset1.TabStop = False
        Me._B_Reset1.Text = "ﾘｾｯﾄ"
        Me._B_Reset1.UseVisualStyleBackColor = False
        '
        '_B_Reset2
        '
        Me._B_Reset2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._B_Reset2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_Reset2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_Reset2.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Reset2.ForeColor = System.Drawing.Color.Black
        Me._B_Reset2.Location = New System.Drawing.Point(188, 172)
        Me._B_Reset2.Name = "_B_Reset2"
        Me._B_Reset2.Size = New System.Drawing.Size(73, 56)
        Me._B_Reset2.TabIndex = 6
        Me._B_Reset2.TabStop = False
        Me._B_Reset2.Text = "ﾘｾｯﾄ"
        Me._B_Reset2.UseVisualStyleBackColor = False
        '
        '_B_Start1
        '
        Me._B_Start1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Start1.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Start1.ForeColor = System.Drawing.Color.Red
        Me._B_Start1.Location = New System.Drawing.Point(11, 57)
        Me._B_Start1.Name = "_B_Start1"
        Me._B_Start1.Size = New System.Drawing.Size(171, 56)
        Me._B_Start1.TabIndex = 2
        Me._B_Start1.Text = "開始"
        Me._B_Start1.UseVisualStyleBackColor = False
        '
        '_B_Start2
        '
        Me._B_Start2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_Start2.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Start2.ForeColor = System.Drawing.Color.Red
        Me._B_Start2.Location = New System.Drawing.Point(11, 172)
        Me._B_Start2.Name = "_B_Start2"
        Me._B_Start2.Size = New System.Drawing.Size(173, 56)
        Me._B_Start2.TabIndex = 5
        Me._B_Start2.Text = "開始"
        Me._B_Start2.UseVisualStyleBackColor = False
        '
        '_L_Time1
        '
        Me._L_Time1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._L_Time1.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Time1.Location = New System.Drawing.Point(2, 4)
        Me._L_Time1.Margin = New System.Windows.Forms.Padding(0)
        Me._L_Time1.Name = "_L_Time1"
        Me._L_Time1.Size = New System.Drawing.Size(266, 48)
        Me._L_Time1.TabIndex = 1
        Me._L_Time1.Text = "00:00:00:000"
        Me._L_Time1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT_SW.SetToolTip(Me._L_Time1, "ストップウォッチ1")
        '
        '_L_Time2
        '
        Me._L_Time2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._L_Time2.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Time2.Location = New System.Drawing.Point(2, 119)
        Me._L_Time2.Margin = New System.Windows.Forms.Padding(0)
        Me._L_Time2.Name = "_L_Time2"
        Me._L_Time2.Size = New System.Drawing.Size(266, 48)
        Me._L_Time2.TabIndex = 4
        Me._L_Time2.Text = "00:00:00:000"
        Me._L_Time2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT_SW.SetToolTip(Me._L_Time2, "ストップウォッチ2")
        '
        '_ChkB_MinRead
        '
        Me._ChkB_MinRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._ChkB_MinRead.AutoSize = True
        Me._ChkB_MinRead.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_MinRead.Location = New System.Drawing.Point(9, 247)
        Me._ChkB_MinRead.Name = "_ChkB_MinRead"
        Me._ChkB_MinRead.Size = New System.Drawing.Size(73, 17)
        Me._ChkB_MinRead.TabIndex = 12
        Me._ChkB_MinRead.TabStop = False
        Me._ChkB_MinRead.Text = "分 読上"
        Me._ChkB_MinRead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT_SW.SetToolTip(Me._ChkB_MinRead, "分を読み上げます")
        Me._ChkB_MinRead.UseVisualStyleBackColor = True
        '
        '_ChkB_SecRead
        '
        Me._ChkB_SecRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._ChkB_SecRead.AutoSize = True
        Me._ChkB_SecRead.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_SecRead.Location = New System.Drawing.Point(82, 247)
        Me._ChkB_SecRead.Name = "_ChkB_SecRead"
        Me._ChkB_SecRead.Size = New System.Drawing.Size(73, 17)
        Me._ChkB_SecRead.TabIndex = 13
        Me._ChkB_SecRead.TabStop = False
        Me._ChkB_SecRead.Text = "秒 読上"
        Me._ChkB_SecRead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT_SW.SetToolTip(Me._ChkB_SecRead, "秒を10秒毎に読み上げます")
        Me._ChkB_SecRead.UseVisualStyleBackColor = True
        '
        '_Tim1
        '
        Me._Tim1.Interval = 10
        Me._Tim1.SynchronizingObject = Me
        '
        '_Tim2
        '
        Me._Tim2.Interval = 10
        Me._Tim2.SynchronizingObject = Me
        '
        '_ChkB_Flip
        '
        Me._ChkB_Flip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._ChkB_Flip.AutoSize = True
        Me._ChkB_Flip.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_Flip.Location = New System.Drawing.Point(9, 231)
        Me._ChkB_Flip.Name = "_ChkB_Flip"
        Me._ChkB_Flip.Size = New System.Drawing.Size(96, 17)
        Me._ChkB_Flip.TabIndex = 10
        Me._ChkB_Flip.Text = "交互カウント"
        Me._TT_SW.SetToolTip(Me._ChkB_Flip, "SW1を停止するとSW2が開始します")
        Me._ChkB_Flip.UseVisualStyleBackColor = True
        '
        '_ChkB_Reset
        '
        Me._ChkB_Reset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._ChkB_Reset.AutoSize = True
        Me._ChkB_Reset.Enabled = False
        Me._ChkB_Reset.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_Reset.Location = New System.Drawing.Point(105, 231)
        Me._ChkB_Reset.Name = "_ChkB_Reset"
        Me._ChkB_Reset.Size = New System.Drawing.Size(94, 17)
        Me._ChkB_Reset.TabIndex = 11
        Me._ChkB_Reset.Text = "都度リセット"
        Me._TT_SW.SetToolTip(Me._ChkB_Reset, "開始の都度リセットします")
        Me._ChkB_Reset.UseVisualStyleBackColor = True
        '
        'FormStopW
        '
        Me.AcceptButton = Me._B_Start1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me._B_Close
        Me.ClientSize = New System.Drawing.Size(269, 265)
        Me.ControlBox = False
        Me.Controls.Add(Me._B_Close)
        Me.Controls.Add(Me._B_Reset1)
        Me.Controls.Add(Me._B_Reset2)
        Me.Controls.Add(Me._B_Start1)
        Me.Controls.Add(Me._B_Start2)
        Me.Controls.Add(Me._L_Time1)
        Me.Controls.Add(Me._L_Time2)
        Me.Controls.Add(Me._ChkB_Flip)
        Me.Controls.Add(Me._ChkB_SecRead)
        Me.Controls.Add(Me._ChkB_MinRead)
        Me.Controls.Add(Me._ChkB_Reset)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormStopW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BelvaraClock ストップウォッチ"
        Me.TopMost = True
        CType(Me._Tim1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Tim2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
