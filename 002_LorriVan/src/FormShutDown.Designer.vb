<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class FormShutDown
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _B_Cnl As System.Windows.Forms.Button
    Friend WithEvents _B_Immed As System.Windows.Forms.Button
    Friend WithEvents _B_OK As System.Windows.Forms.Button
    Friend WithEvents _L_Warn As System.Windows.Forms.Label
    Friend WithEvents _Tim_ShtDwn As System.Windows.Forms.Timer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormShutDown))
Me._B_Cnl = New System.Windows.Forms.Button
Me._B_Immed = New System.Windows.Forms.Button
Me._B_OK = New System.Windows.Forms.Button
Me._L_Warn = New System.Windows.Forms.Label
Me._Tim_ShtDwn = New System.Windows.Forms.Timer(Me.components)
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
Me._B_Cnl.Location = New System.Drawing.Point(216, 33)
Me._B_Cnl.Name = "_B_Cnl"
Me._B_Cnl.Size = New System.Drawing.Size(80, 26)
Me._B_Cnl.TabIndex = 13
Me._B_Cnl.TabStop = False
Me._B_Cnl.Text = "キャンセル"
Me._B_Cnl.UseVisualStyleBackColor = True
'
'_B_Immed
'
Me._B_Immed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me._B_Immed.AutoSize = True
Me._B_Immed.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me._B_Immed.ForeColor = System.Drawing.Color.Red
Me._B_Immed.Location = New System.Drawing.Point(28, 33)
Me._B_Immed.Name = "_B_Immed"
Me._B_Immed.Size = New System.Drawing.Size(93, 26)
Me._B_Immed.TabIndex = 10
Me._B_Immed.TabStop = False
Me._B_Immed.Text = "今すぐ"
Me._B_Immed.UseVisualStyleBackColor = True
'
'_B_OK
'
Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me._B_OK.AutoSize = True
Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me._B_OK.ForeColor = System.Drawing.Color.Black
Me._B_OK.Location = New System.Drawing.Point(129, 33)
Me._B_OK.Name = "_B_OK"
Me._B_OK.Size = New System.Drawing.Size(79, 26)
Me._B_OK.TabIndex = 12
Me._B_OK.Text = "最小化"
Me._B_OK.UseVisualStyleBackColor = True
'
'_L_Warn
'
Me._L_Warn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me._L_Warn.BackColor = System.Drawing.SystemColors.Control
Me._L_Warn.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me._L_Warn.Location = New System.Drawing.Point(4, 4)
Me._L_Warn.Name = "_L_Warn"
Me._L_Warn.Size = New System.Drawing.Size(292, 21)
Me._L_Warn.TabIndex = 26
Me._L_Warn.Text = "後0秒でシャットダウンします"
Me._L_Warn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'_Tim_ShtDwn
'
Me._Tim_ShtDwn.Interval = 1000
'
'FormShutDown
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.AutoSize = True
Me.ClientSize = New System.Drawing.Size(303, 63)
Me.ControlBox = False
Me.Controls.Add(Me._B_Cnl)
Me.Controls.Add(Me._B_Immed)
Me.Controls.Add(Me._B_OK)
Me.Controls.Add(Me._L_Warn)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MaximizeBox = False
Me.Name = "FormShutDown"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "LorriVan シャットダウン"
Me.TopMost = True
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub

End Class
