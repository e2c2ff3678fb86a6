<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Convert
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

    Friend WithEvents _B_OK As Button
    Friend WithEvents _B_キャンセル As Button
    Friend WithEvents _L_メッセージ As Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Convert))
        Me._B_OK = New System.Windows.Forms.Button
        Me._B_キャンセル = New System.Windows.Forms.Button
        Me._L_メッセージ = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_B_OK
        '
        Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK.Location = New System.Drawing.Point(111, 114)
        Me._B_OK.Name = "_B_OK"
        Me._B_OK.Size = New System.Drawing.Size(107, 47)
        Me._B_OK.TabIndex = 1
        Me._B_OK.Text = "開始"
        Me._B_OK.UseVisualStyleBackColor = True
        '
        '_B_キャンセル
        '
        Me._B_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_キャンセル.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_キャンセル.Location = New System.Drawing.Point(224, 113)
        Me._B_キャンセル.Name = "_B_キャンセル"
        Me._B_キャンセル.Size = New System.Drawing.Size(107, 47)
        Me._B_キャンセル.TabIndex = 2
        Me._B_キャンセル.Text = "閉じる"
        Me._B_キャンセル.UseVisualStyleBackColor = True
        '
        '_L_メッセージ
        '
        Me._L_メッセージ.BackColor = System.Drawing.Color.White
        Me._L_メッセージ.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_メッセージ.Location = New System.Drawing.Point(12, 9)
        Me._L_メッセージ.Name = "_L_メッセージ"
        Me._L_メッセージ.Size = New System.Drawing.Size(315, 95)
        Me._L_メッセージ.TabIndex = 5
        Me._L_メッセージ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Convert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 166)
        Me.Controls.Add(Me._B_OK)
        Me.Controls.Add(Me._B_キャンセル)
        Me.Controls.Add(Me._L_メッセージ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Convert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DBコンバート"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
