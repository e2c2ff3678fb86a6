<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPicSel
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPicSel))
        Me._P_PicSel = New System.Windows.Forms.Panel
        Me._B_OK = New System.Windows.Forms.Button
        Me._B_Cnl = New System.Windows.Forms.Button
        Me._SC_PicSel = New System.Windows.Forms.SplitContainer
        Me._TV_PicSel = New OzDirTV.OzDirTreeView
        Me._LV_PicSel = New OzTNLV.OzTNLV
        Me._TT_PicSel = New System.Windows.Forms.ToolTip(Me.components)
        Me._P_PicSel.SuspendLayout()
        Me._SC_PicSel.Panel1.SuspendLayout()
        Me._SC_PicSel.Panel2.SuspendLayout()
        Me._SC_PicSel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_P_PicSel
        '
        Me._P_PicSel.Controls.Add(Me._B_OK)
        Me._P_PicSel.Controls.Add(Me._B_Cnl)
        Me._P_PicSel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P_PicSel.Location = New System.Drawing.Point(0, 342)
        Me._P_PicSel.Name = "_P_PicSel"
        Me._P_PicSel.Size = New System.Drawing.Size(361, 41)
        Me._P_PicSel.TabIndex = 0
        '
        '_B_OK
        '
        Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK.Location = New System.Drawing.Point(226, 5)
        Me._B_OK.Name = "_B_OK"
        Me._B_OK.Size = New System.Drawing.Size(64, 34)
        Me._B_OK.TabIndex = 1
        Me._B_OK.Text = "登録"
        Me._B_OK.UseVisualStyleBackColor = True
        '
        '_B_Cnl
        '
        Me._B_Cnl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Cnl.Location = New System.Drawing.Point(293, 5)
        Me._B_Cnl.Name = "_B_Cnl"
        Me._B_Cnl.Size = New System.Drawing.Size(64, 34)
        Me._B_Cnl.TabIndex = 0
        Me._B_Cnl.Text = "Cancel"
        Me._B_Cnl.UseVisualStyleBackColor = True
        '
        '_SC_PicSel
        '
        Me._SC_PicSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC_PicSel.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC_PicSel.IsSplitterFixed = True
        Me._SC_PicSel.Location = New System.Drawing.Point(0, 0)
        Me._SC_PicSel.Name = "_SC_PicSel"
        '
        '_SC_PicSel.Panel1
        '
        Me._SC_PicSel.Panel1.Controls.Add(Me._TV_PicSel)
        '
        '_SC_PicSel.Panel2
        '
        Me._SC_PicSel.Panel2.Controls.Add(Me._LV_PicSel)
        Me._SC_PicSel.Size = New System.Drawing.Size(361, 342)
        Me._SC_PicSel.SplitterDistance = 126
        Me._SC_PicSel.SplitterWidth = 1
        Me._SC_PicSel.TabIndex = 1
        '
        '_TV_PicSel
        '
        Me._TV_PicSel.AllowDrop = True
        Me._TV_PicSel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._TV_PicSel.CheckBoxes = False
        Me._TV_PicSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TV_PicSel.FullRowSelect = False
        Me._TV_PicSel.HideSelection = False
        Me._TV_PicSel.ImageIndex = 0
        Me._TV_PicSel.ImageKey = ""
        Me._TV_PicSel.Indent = 19
        Me._TV_PicSel.ItemHeight = 16
        Me._TV_PicSel.LabelEdit = False
        Me._TV_PicSel.LineColor = System.Drawing.Color.Black
        Me._TV_PicSel.Location = New System.Drawing.Point(0, 0)
        Me._TV_PicSel.Name = "_TV_PicSel"
        Me._TV_PicSel.OzEnableHover = False
        Me._TV_PicSel.OzEnableThumb = False
        Me._TV_PicSel.OzEnableZip = False
        Me._TV_PicSel.OzSelectedDirectory = Nothing
        Me._TV_PicSel.OzSelectedDrive = "C"
        Me._TV_PicSel.PathSeparator = "\"
        Me._TV_PicSel.Scrollable = True
        Me._TV_PicSel.SelectedImageIndex = 0
        Me._TV_PicSel.SelectedImageKey = ""
        Me._TV_PicSel.SelectedNode = Nothing
        Me._TV_PicSel.ShowLines = True
        Me._TV_PicSel.ShowNodeToolTips = True
        Me._TV_PicSel.ShowPlusMinus = True
        Me._TV_PicSel.ShowRootLines = True
        Me._TV_PicSel.Size = New System.Drawing.Size(126, 342)
        Me._TV_PicSel.StateImageList = Nothing
        Me._TV_PicSel.TabIndex = 1
        Me._TV_PicSel.TreeViewNodeSorter = Nothing
        '
        '_LV_PicSel
        '
        Me._LV_PicSel.AllowDrop = True
        Me._LV_PicSel.CheckBoxes = True
        Me._LV_PicSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LV_PicSel.HideSelection = False
        Me._LV_PicSel.Location = New System.Drawing.Point(0, 0)
        Me._LV_PicSel.MultiSelect = False
        Me._LV_PicSel.Name = "_LV_PicSel"
        Me._LV_PicSel.OwnerDraw = True
        Me._LV_PicSel.OzAutoSaveThumbnail = False
        Me._LV_PicSel.OzBackColor = System.Drawing.Color.White
        Me._LV_PicSel.OzCheckBox = True
        Me._LV_PicSel.OzColorDeapth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me._LV_PicSel.OzDirectory = Nothing
        Me._LV_PicSel.OzEnableZip = True
        Me._LV_PicSel.OzMultiSelect = False
        Me._LV_PicSel.OzSelectedColor = System.Drawing.Color.Red
        Me._LV_PicSel.OzSelectedFile = Nothing
        Me._LV_PicSel.OzThumbnailSize = New System.Drawing.Size(64, 64)
        Me._LV_PicSel.ShowItemToolTips = True
        Me._LV_PicSel.Size = New System.Drawing.Size(234, 342)
        Me._LV_PicSel.TabIndex = 0
        Me._LV_PicSel.UseCompatibleStateImageBehavior = False
        '
        'FormPicSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 383)
        Me.ControlBox = False
        Me.Controls.Add(Me._SC_PicSel)
        Me.Controls.Add(Me._P_PicSel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPicSel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BelvaraClock 画像選択"
        Me.TopMost = True
        Me._P_PicSel.ResumeLayout(False)
        Me._SC_PicSel.Panel1.ResumeLayout(False)
        Me._SC_PicSel.Panel2.ResumeLayout(False)
        Me._SC_PicSel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _P_PicSel As System.Windows.Forms.Panel
    Friend WithEvents _B_Cnl As System.Windows.Forms.Button
    Friend WithEvents _B_OK As System.Windows.Forms.Button
    Friend WithEvents _SC_PicSel As System.Windows.Forms.SplitContainer
    Friend WithEvents _TV_PicSel As OzDirTV.OzDirTreeView
    Friend WithEvents _LV_PicSel As OzTNLV.OzTNLV
    Friend WithEvents _TT_PicSel As System.Windows.Forms.ToolTip
End Class
