<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMsgDialog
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

    Friend WithEvents _L_Scd As System.Windows.Forms.Label
    Friend WithEvents _Tim_Disp_Scd As System.Timers.Timer
    Friend WithEvents _Tim_Disp_Timer As System.Timers.Timer
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMsgDialog))
        Me._L_Scd = New System.Windows.Forms.Label
        Me._Tim_Disp_Scd = New System.Timers.Timer
        Me._Tim_Disp_Timer = New System.Timers.Timer
        CType(Me._Tim_Disp_Scd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Tim_Disp_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_L_Scd
        '
        Me._L_Scd.AutoSize = True
        Me._L_Scd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._L_Scd.Dock = System.Windows.Forms.DockStyle.Fill
        Me._L_Scd.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Scd.Location = New System.Drawing.Point(0, 0)
        Me._L_Scd.Margin = New System.Windows.Forms.Padding(0)
        Me._L_Scd.Name = "_L_Scd"
        Me._L_Scd.Size = New System.Drawing.Size(129, 35)
        Me._L_Scd.TabIndex = 0
        Me._L_Scd.Text = "123456"
        '
        '_Tim_Disp_Scd
        '
        Me._Tim_Disp_Scd.Interval = 86400000
        Me._Tim_Disp_Scd.SynchronizingObject = Me
        '
        '_Tim_Disp_Timer
        '
        Me._Tim_Disp_Timer.Interval = 86400000
        Me._Tim_Disp_Timer.SynchronizingObject = Me
        '
        'FormMsgDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(108, 22)
        Me.ControlBox = False
        Me.Controls.Add(Me._L_Scd)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMsgDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me._Tim_Disp_Scd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Tim_Disp_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
