<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIFrm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プロジェクトPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.読み込みOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.追加OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.更新UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ウインドウWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.左右に並べて表示HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上下に並べて表示TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.アイコン整列aToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.表示VToolStripMenuItem, Me.ウインドウWToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(842, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.プロジェクトPToolStripMenuItem, Me.追加OToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'プロジェクトPToolStripMenuItem
        '
        Me.プロジェクトPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.読み込みOToolStripMenuItem, Me.保存SToolStripMenuItem})
        Me.プロジェクトPToolStripMenuItem.Name = "プロジェクトPToolStripMenuItem"
        Me.プロジェクトPToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.プロジェクトPToolStripMenuItem.Text = "プロジェクト(&P)"
        '
        '読み込みOToolStripMenuItem
        '
        Me.読み込みOToolStripMenuItem.Name = "読み込みOToolStripMenuItem"
        Me.読み込みOToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.読み込みOToolStripMenuItem.Text = "読み込み(&O)"
        '
        '保存SToolStripMenuItem
        '
        Me.保存SToolStripMenuItem.Name = "保存SToolStripMenuItem"
        Me.保存SToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.保存SToolStripMenuItem.Text = "保存(&S)"
        '
        '追加OToolStripMenuItem
        '
        Me.追加OToolStripMenuItem.Name = "追加OToolStripMenuItem"
        Me.追加OToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.追加OToolStripMenuItem.Text = "追加(&A)"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.終了ToolStripMenuItem.Text = "終了(&X)"
        '
        '表示VToolStripMenuItem
        '
        Me.表示VToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.更新UToolStripMenuItem})
        Me.表示VToolStripMenuItem.Name = "表示VToolStripMenuItem"
        Me.表示VToolStripMenuItem.Size = New System.Drawing.Size(62, 22)
        Me.表示VToolStripMenuItem.Text = "表示(&V)"
        '
        '更新UToolStripMenuItem
        '
        Me.更新UToolStripMenuItem.Name = "更新UToolStripMenuItem"
        Me.更新UToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.更新UToolStripMenuItem.Text = "更新(&U)"
        '
        'ウインドウWToolStripMenuItem
        '
        Me.ウインドウWToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.左右に並べて表示HToolStripMenuItem, Me.上下に並べて表示TToolStripMenuItem, Me.アイコン整列aToolStripMenuItem})
        Me.ウインドウWToolStripMenuItem.Name = "ウインドウWToolStripMenuItem"
        Me.ウインドウWToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.ウインドウWToolStripMenuItem.Text = "ウインドウ(&W)"
        '
        '左右に並べて表示HToolStripMenuItem
        '
        Me.左右に並べて表示HToolStripMenuItem.Name = "左右に並べて表示HToolStripMenuItem"
        Me.左右に並べて表示HToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.左右に並べて表示HToolStripMenuItem.Text = "左右に並べて表示(&H)"
        '
        '上下に並べて表示TToolStripMenuItem
        '
        Me.上下に並べて表示TToolStripMenuItem.Name = "上下に並べて表示TToolStripMenuItem"
        Me.上下に並べて表示TToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.上下に並べて表示TToolStripMenuItem.Text = "上下に並べて表示(&T)"
        '
        'アイコン整列aToolStripMenuItem
        '
        Me.アイコン整列aToolStripMenuItem.Name = "アイコン整列aToolStripMenuItem"
        Me.アイコン整列aToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.アイコン整列aToolStripMenuItem.Text = "アイコン整列(&A)"
        '
        'MDIFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 651)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MDIFrm"
        Me.Text = "SK131010 Data logger"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents プロジェクトPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 追加OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読み込みOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ウインドウWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左右に並べて表示HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上下に並べて表示TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents アイコン整列aToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 更新UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
