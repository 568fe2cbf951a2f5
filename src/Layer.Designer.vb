<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Layer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.全アイテム表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.選択アイテム以外非表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(115, 59)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全アイテム表示ToolStripMenuItem, Me.選択アイテム以外非表示ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(192, 48)
        '
        '全アイテム表示ToolStripMenuItem
        '
        Me.全アイテム表示ToolStripMenuItem.Name = "全アイテム表示ToolStripMenuItem"
        Me.全アイテム表示ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.全アイテム表示ToolStripMenuItem.Text = "全アイテム表示"
        '
        '選択アイテム以外非表示ToolStripMenuItem
        '
        Me.選択アイテム以外非表示ToolStripMenuItem.Name = "選択アイテム以外非表示ToolStripMenuItem"
        Me.選択アイテム以外非表示ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.選択アイテム以外非表示ToolStripMenuItem.Text = "選択アイテム以外非表示"
        '
        'Layer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 273)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Layer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "レイヤー表示設定"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 全アイテム表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 選択アイテム以外非表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
