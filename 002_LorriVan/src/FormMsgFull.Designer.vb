Partial Class FormMsgFull
    Inherits System.Windows.Forms.Form

    'フォームは dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _Tim_Marquee As System.Windows.Forms.Timer
    Friend WithEvents _Tim_Disp_Scd As System.Timers.Timer
    Friend WithEvents _Tim_Disp_Timer As System.Timers.Timer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMsgFull))
        Me._Tim_Marquee = New System.Windows.Forms.Timer(Me.components)
        Me._Tim_Disp_Scd = New System.Timers.Timer
        Me._Tim_Disp_Timer = New System.Timers.Timer
        CType(Me._Tim_Disp_Scd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Tim_Disp_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'FormMsgFull
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(144, 79)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormMsgFull"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me._Tim_Disp_Scd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Tim_Disp_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
