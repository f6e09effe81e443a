<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.开始 = New System.Windows.Forms.Button()
        Me.记录 = New System.Windows.Forms.Button()
        Me.暂停 = New System.Windows.Forms.Button()
        Me.停止 = New System.Windows.Forms.Button()
        Me.H = New System.Windows.Forms.TextBox()
        Me.M = New System.Windows.Forms.TextBox()
        Me.S = New System.Windows.Forms.TextBox()
        Me.HS = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.记录区 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '开始
        '
        Me.开始.Location = New System.Drawing.Point(13, 47)
        Me.开始.Name = "开始"
        Me.开始.Size = New System.Drawing.Size(65, 23)
        Me.开始.TabIndex = 0
        Me.开始.Text = "开始"
        Me.开始.UseVisualStyleBackColor = True
        '
        '记录
        '
        Me.记录.Location = New System.Drawing.Point(13, 76)
        Me.记录.Name = "记录"
        Me.记录.Size = New System.Drawing.Size(65, 23)
        Me.记录.TabIndex = 0
        Me.记录.Text = "记录"
        Me.记录.UseVisualStyleBackColor = True
        '
        '暂停
        '
        Me.暂停.Location = New System.Drawing.Point(89, 47)
        Me.暂停.Name = "暂停"
        Me.暂停.Size = New System.Drawing.Size(65, 23)
        Me.暂停.TabIndex = 0
        Me.暂停.Text = "暂停"
        Me.暂停.UseVisualStyleBackColor = True
        '
        '停止
        '
        Me.停止.Location = New System.Drawing.Point(165, 47)
        Me.停止.Name = "停止"
        Me.停止.Size = New System.Drawing.Size(65, 23)
        Me.停止.TabIndex = 0
        Me.停止.Text = "停止"
        Me.停止.UseVisualStyleBackColor = True
        '
        'H
        '
        Me.H.Location = New System.Drawing.Point(13, 20)
        Me.H.Name = "H"
        Me.H.ReadOnly = True
        Me.H.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.H.Size = New System.Drawing.Size(53, 21)
        Me.H.TabIndex = 1
        '
        'M
        '
        Me.M.Location = New System.Drawing.Point(68, 20)
        Me.M.Name = "M"
        Me.M.ReadOnly = True
        Me.M.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.M.Size = New System.Drawing.Size(53, 21)
        Me.M.TabIndex = 1
        '
        'S
        '
        Me.S.Location = New System.Drawing.Point(123, 20)
        Me.S.Name = "S"
        Me.S.ReadOnly = True
        Me.S.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.S.Size = New System.Drawing.Size(53, 21)
        Me.S.TabIndex = 1
        '
        'HS
        '
        Me.HS.Location = New System.Drawing.Point(178, 20)
        Me.HS.Name = "HS"
        Me.HS.ReadOnly = True
        Me.HS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HS.Size = New System.Drawing.Size(53, 21)
        Me.HS.TabIndex = 1
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.记录区)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 370)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "记录列表"
        '
        '记录区
        '
        Me.记录区.Location = New System.Drawing.Point(6, 20)
        Me.记录区.Multiline = True
        Me.记录区.Name = "记录区"
        Me.记录区.ReadOnly = True
        Me.记录区.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.记录区.Size = New System.Drawing.Size(206, 344)
        Me.记录区.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(89, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "清空记录列表"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 10
        '
        'SFD
        '
        Me.SFD.DefaultExt = "txt"
        Me.SFD.Filter = "text文本|*.txt|所有文件|*.*"
        Me.SFD.Title = "保存记录"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(165, 76)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(65, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "保存记录"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(243, 487)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.HS)
        Me.Controls.Add(Me.S)
        Me.Controls.Add(Me.M)
        Me.Controls.Add(Me.H)
        Me.Controls.Add(Me.停止)
        Me.Controls.Add(Me.暂停)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.记录)
        Me.Controls.Add(Me.开始)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "valsavo-计时器V2.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 开始 As System.Windows.Forms.Button
    Friend WithEvents 记录 As System.Windows.Forms.Button
    Friend WithEvents 暂停 As System.Windows.Forms.Button
    Friend WithEvents 停止 As System.Windows.Forms.Button
    Friend WithEvents H As System.Windows.Forms.TextBox
    Friend WithEvents M As System.Windows.Forms.TextBox
    Friend WithEvents S As System.Windows.Forms.TextBox
    Friend WithEvents HS As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 记录区 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
