Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me._BGW_Down = New System.ComponentModel.BackgroundWorker()
        Me._BGW_Log = New System.ComponentModel.BackgroundWorker()
        Me._BGW_Timer = New System.ComponentModel.BackgroundWorker()
        Me._BGW_Voice = New System.ComponentModel.BackgroundWorker()
        Me._CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_3MTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Analog = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Cal = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Digital = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_End = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_HookReset = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_PosHold = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Reload = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Restart = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Restore = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Schedul = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Setting = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_SizeHold = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_StopMP3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_SW = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_TmpTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_ToTray = New System.Windows.Forms.ToolStripMenuItem()
        Me._NI = New System.Windows.Forms.NotifyIcon(Me.components)
        Me._Sep01 = New System.Windows.Forms.ToolStripSeparator()
        Me._Sep02 = New System.Windows.Forms.ToolStripSeparator()
        Me._Sep03 = New System.Windows.Forms.ToolStripSeparator()
        Me._Sep04 = New System.Windows.Forms.ToolStripSeparator()
        Me._Sep05 = New System.Windows.Forms.ToolStripSeparator()
        Me._Sep06 = New System.Windows.Forms.ToolStripSeparator()
        Me._Sep07 = New System.Windows.Forms.ToolStripSeparator()
        Me._Timer = New System.Timers.Timer()
        Me._TT = New System.Windows.Forms.ToolTip(Me.components)
        Me._CMS.SuspendLayout()
        CType(Me._Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_BGW_Down
        '
        Me._BGW_Down.WorkerReportsProgress = True
        Me._BGW_Down.WorkerSupportsCancellation = True
        '
        '_BGW_Log
        '
        Me._BGW_Log.WorkerReportsProgress = True
        Me._BGW_Log.WorkerSupportsCancellation = True
        '
        '_BGW_Timer
        '
        Me._BGW_Timer.WorkerReportsProgress = True
        Me._BGW_Timer.WorkerSupportsCancellation = True
        '
        '_BGW_Voice
        '
        Me._BGW_Voice.WorkerReportsProgress = True
        Me._BGW_Voice.WorkerSupportsCancellation = True
        '
        '_CMS
        '
        Me._CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_StopMP3, Me._Sep01, Me._MI_Setting, Me._Sep02, Me._MI_SW, Me._MI_3MTimer, Me._MI_TmpTimer, Me._Sep03, Me._MI_Schedul, Me._MI_Reload, Me._MI_Cal, Me._Sep04, Me._MI_PosHold, Me._MI_SizeHold, Me._Sep05, Me._MI_Analog, Me._MI_Digital, Me._Sep06, Me._MI_ToTray, Me._MI_Restore, Me._MI_HookReset, Me._Sep07, Me._MI_Restart, Me._MI_End})
        Me._CMS.Name = "_CMS"
        Me._CMS.Size = New System.Drawing.Size(208, 420)
        '
        '_MI_StopMP3
        '
        Me._MI_StopMP3.Name = "_MI_StopMP3"
        Me._MI_StopMP3.Size = New System.Drawing.Size(207, 22)
        Me._MI_StopMP3.Text = "MP3停止"
        '
        '_Sep01
        '
        Me._Sep01.Name = "_Sep01"
        Me._Sep01.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_Setting
        '
        Me._MI_Setting.Name = "_MI_Setting"
        Me._MI_Setting.Size = New System.Drawing.Size(207, 22)
        Me._MI_Setting.Text = "設定 (Shift+F2)"
        '
        '_Sep02
        '
        Me._Sep02.Name = "_Sep02"
        Me._Sep02.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_SW
        '
        Me._MI_SW.Name = "_MI_SW"
        Me._MI_SW.Size = New System.Drawing.Size(207, 22)
        Me._MI_SW.Text = "ストップウォッチ (Shift+F10)"
        '
        '_MI_3MTimer
        '
        Me._MI_3MTimer.Name = "_MI_3MTimer"
        Me._MI_3MTimer.Size = New System.Drawing.Size(207, 22)
        Me._MI_3MTimer.Text = "3分タイマー (Shift+F11)"
        '
        '_MI_TmpTimer
        '
        Me._MI_TmpTimer.Name = "_MI_TmpTimer"
        Me._MI_TmpTimer.Size = New System.Drawing.Size(207, 22)
        Me._MI_TmpTimer.Text = "一時タイマー (Shift+F12)"
        '
        '_Sep03
        '
        Me._Sep03.Name = "_Sep03"
        Me._Sep03.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_Schedul
        '
        Me._MI_Schedul.Name = "_MI_Schedul"
        Me._MI_Schedul.Size = New System.Drawing.Size(207, 22)
        Me._MI_Schedul.Text = "｢予定表｣呼出し (Shift+F9)"
        '
        '_MI_Reload
        '
        Me._MI_Reload.Name = "_MI_Reload"
        Me._MI_Reload.Size = New System.Drawing.Size(207, 22)
        Me._MI_Reload.Text = "予定再読み込み (Shift+F8)"
        '
        '_MI_Cal
        '
        Me._MI_Cal.Name = "_MI_Cal"
        Me._MI_Cal.Size = New System.Drawing.Size(207, 22)
        Me._MI_Cal.Text = "予定一覧 (Shift+F7)"
        '
        '_Sep04
        '
        Me._Sep04.Name = "_Sep04"
        Me._Sep04.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_PosHold
        '
        Me._MI_PosHold.Name = "_MI_PosHold"
        Me._MI_PosHold.Size = New System.Drawing.Size(207, 22)
        Me._MI_PosHold.Text = "位置を固定 (Shift+F3)"
        '
        '_MI_SizeHold
        '
        Me._MI_SizeHold.Name = "_MI_SizeHold"
        Me._MI_SizeHold.Size = New System.Drawing.Size(207, 22)
        Me._MI_SizeHold.Text = "サイズを固定 (Shift+F4)"
        '
        '_Sep05
        '
        Me._Sep05.Name = "_Sep05"
        Me._Sep05.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_Analog
        '
        Me._MI_Analog.Name = "_MI_Analog"
        Me._MI_Analog.Size = New System.Drawing.Size(207, 22)
        Me._MI_Analog.Text = "アナログ部分"
        '
        '_MI_Digital
        '
        Me._MI_Digital.Name = "_MI_Digital"
        Me._MI_Digital.Size = New System.Drawing.Size(207, 22)
        Me._MI_Digital.Text = "デジタル部分"
        '
        '_Sep06
        '
        Me._Sep06.Name = "_Sep06"
        Me._Sep06.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_ToTray
        '
        Me._MI_ToTray.Name = "_MI_ToTray"
        Me._MI_ToTray.Size = New System.Drawing.Size(207, 22)
        Me._MI_ToTray.Text = "トレイに最小化 (Shift+F5)"
        '
        '_MI_Restore
        '
        Me._MI_Restore.Name = "_MI_Restore"
        Me._MI_Restore.Size = New System.Drawing.Size(207, 22)
        Me._MI_Restore.Text = "フォーム表示 (Shift+F5)"
        '
        '_MI_HookReset
        '
        Me._MI_HookReset.Name = "_MI_HookReset"
        Me._MI_HookReset.Size = New System.Drawing.Size(207, 22)
        Me._MI_HookReset.Text = "フックリセット"
        '
        '_Sep07
        '
        Me._Sep07.Name = "_Sep07"
        Me._Sep07.Size = New System.Drawing.Size(204, 6)
        '
        '_MI_Restart
        '
        Me._MI_Restart.Name = "_MI_Restart"
        Me._MI_Restart.Size = New System.Drawing.Size(207, 22)
        Me._MI_Restart.Text = "クロック再起動"
        '
        '_MI_End
        '
        Me._MI_End.Name = "_MI_End"
        Me._MI_End.Size = New System.Drawing.Size(207, 22)
        Me._MI_End.Text = "終了"
        '
        '_NI
        '
        Me._NI.ContextMenuStrip = Me._CMS
        Me._NI.Icon = CType(resources.GetObject("_NI.Icon"), System.Drawing.Icon)
        Me._NI.Visible = True
        '
        '_Timer
        '
        Me._Timer.Enabled = True
        Me._Timer.Interval = 64.0R
        Me._Timer.SynchronizingObject = Me
        '
        '_TT
        '
        Me._TT.IsBalloon = True
        Me._TT.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        '
        'FormMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(360, 100)
        Me.ContextMenuStrip = Me._CMS
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(20, 5)
        Me.Name = "FormMain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me._CMS.ResumeLayout(False)
        CType(Me._Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents _BGW_Down As System.ComponentModel.BackgroundWorker
    Friend WithEvents _BGW_Log As System.ComponentModel.BackgroundWorker
    Friend WithEvents _BGW_Timer As System.ComponentModel.BackgroundWorker
    Friend WithEvents _BGW_Voice As System.ComponentModel.BackgroundWorker
    Friend WithEvents _CMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _MI_3MTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Analog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Cal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Digital As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_End As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_HookReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_PosHold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Reload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Restart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Restore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Schedul As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Setting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_SizeHold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_StopMP3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_SW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_TmpTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_ToTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _NI As System.Windows.Forms.NotifyIcon
    Friend WithEvents _Sep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep04 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep05 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep06 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep07 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Timer As System.Timers.Timer
    Friend WithEvents _TT As System.Windows.Forms.ToolTip

End Class
