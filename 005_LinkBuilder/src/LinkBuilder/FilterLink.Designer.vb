Namespace LinkBuilder
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterLink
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_ExportTxt1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ExportHtm1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ExportExcel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView5
        '
        Me.ListView5.CheckBoxes = True
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.ListView5.FullRowSelect = True
        Me.ListView5.LabelEdit = True
        Me.ListView5.Location = New System.Drawing.Point(0, 0)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(536, 451)
        Me.ListView5.TabIndex = 79
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "链接url"
        Me.ColumnHeader19.Width = 223
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "链接锚文本"
        Me.ColumnHeader20.Width = 188
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "PR"
        Me.ColumnHeader21.Width = 79
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button18.Location = New System.Drawing.Point(245, 457)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(70, 25)
        Me.Button18.TabIndex = 83
        Me.Button18.Text = "停止过滤"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.Location = New System.Drawing.Point(170, 457)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(69, 25)
        Me.Button87.TabIndex = 82
        Me.Button87.Text = "导出数据"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.Location = New System.Drawing.Point(87, 457)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(77, 25)
        Me.Button88.TabIndex = 81
        Me.Button88.Text = "删除关键词"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.Location = New System.Drawing.Point(12, 457)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(69, 25)
        Me.Button89.TabIndex = 80
        Me.Button89.Text = "全选"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(390, 466)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "已经获取：条"
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ExportTxt1, Me.mnu_ExportHtm1, Me.mnu_ExportExcel1})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(142, 70)
        '
        'mnu_ExportTxt1
        '
        Me.mnu_ExportTxt1.Name = "mnu_ExportTxt1"
        Me.mnu_ExportTxt1.Size = New System.Drawing.Size(141, 22)
        Me.mnu_ExportTxt1.Text = "导出为Txt"
        '
        'mnu_ExportHtm1
        '
        Me.mnu_ExportHtm1.Name = "mnu_ExportHtm1"
        Me.mnu_ExportHtm1.Size = New System.Drawing.Size(141, 22)
        Me.mnu_ExportHtm1.Text = "导出为Html"
        '
        'mnu_ExportExcel1
        '
        Me.mnu_ExportExcel1.Name = "mnu_ExportExcel1"
        Me.mnu_ExportExcel1.Size = New System.Drawing.Size(141, 22)
        Me.mnu_ExportExcel1.Text = "导出为Excel"
        '
        'FilterLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 487)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button87)
        Me.Controls.Add(Me.Button88)
        Me.Controls.Add(Me.Button89)
        Me.Controls.Add(Me.ListView5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FilterLink"
        Me.Text = "外链PR过滤"
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Button88 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_ExportTxt1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExportHtm1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExportExcel1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
End Namespace
