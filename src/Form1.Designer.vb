<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            TwoThread.Abort() '關閉

            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.執行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.人機對戰ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.玩家對戰ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.檔案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.載入棋譜ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.操作ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.暫停ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.繼續ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.悔棋ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.結束ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.執行ToolStripMenuItem, Me.檔案ToolStripMenuItem, Me.操作ToolStripMenuItem, Me.結束ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(580, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '執行ToolStripMenuItem
        '
        Me.執行ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.人機對戰ToolStripMenuItem, Me.玩家對戰ToolStripMenuItem})
        Me.執行ToolStripMenuItem.Name = "執行ToolStripMenuItem"
        Me.執行ToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.執行ToolStripMenuItem.Text = "Play"
        '
        '人機對戰ToolStripMenuItem
        '
        Me.人機對戰ToolStripMenuItem.Name = "人機對戰ToolStripMenuItem"
        Me.人機對戰ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.人機對戰ToolStripMenuItem.Text = "With PC"
        '
        '玩家對戰ToolStripMenuItem
        '
        Me.玩家對戰ToolStripMenuItem.Name = "玩家對戰ToolStripMenuItem"
        Me.玩家對戰ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.玩家對戰ToolStripMenuItem.Text = "With Someone"
        '
        '檔案ToolStripMenuItem
        '
        Me.檔案ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.載入棋譜ToolStripMenuItem})
        Me.檔案ToolStripMenuItem.Name = "檔案ToolStripMenuItem"
        Me.檔案ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.檔案ToolStripMenuItem.Text = "Function"
        '
        '載入棋譜ToolStripMenuItem
        '
        Me.載入棋譜ToolStripMenuItem.Name = "載入棋譜ToolStripMenuItem"
        Me.載入棋譜ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.載入棋譜ToolStripMenuItem.Text = "Sequence"
        '
        '操作ToolStripMenuItem
        '
        Me.操作ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.暫停ToolStripMenuItem, Me.繼續ToolStripMenuItem, Me.悔棋ToolStripMenuItem})
        Me.操作ToolStripMenuItem.Name = "操作ToolStripMenuItem"
        Me.操作ToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.操作ToolStripMenuItem.Text = "Operate"
        '
        '暫停ToolStripMenuItem
        '
        Me.暫停ToolStripMenuItem.Name = "暫停ToolStripMenuItem"
        Me.暫停ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.暫停ToolStripMenuItem.Text = "Pause"
        '
        '繼續ToolStripMenuItem
        '
        Me.繼續ToolStripMenuItem.Name = "繼續ToolStripMenuItem"
        Me.繼續ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.繼續ToolStripMenuItem.Text = "Continue"
        '
        '悔棋ToolStripMenuItem
        '
        Me.悔棋ToolStripMenuItem.Name = "悔棋ToolStripMenuItem"
        Me.悔棋ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.悔棋ToolStripMenuItem.Text = "Undo"
        '
        '結束ToolStripMenuItem
        '
        Me.結束ToolStripMenuItem.Name = "結束ToolStripMenuItem"
        Me.結束ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.結束ToolStripMenuItem.Text = "End"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(183, 259)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(50, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(500, 500)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(211, 563)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 39)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 622)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(596, 661)
        Me.MinimumSize = New System.Drawing.Size(596, 661)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 執行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 人機對戰ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 玩家對戰ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 檔案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 載入棋譜ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 結束ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 操作ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 悔棋ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 暫停ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 繼續ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
