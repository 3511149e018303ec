Namespace ZalleNix
    ''' <summary>
    ''' Competition report of a keyword, filled by MainForm.showjzd: result count, ads, left-side
    ''' promotions, organic results, sites of PR 4 and more, fresh snapshots, home pages, the
    ''' competition figure and its verdict.
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Public Class KwsReport
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' lblkey has no caption beside it, so the caller sets its whole text.
        ''' </summary>
        Friend WithEvents lblkey As System.Windows.Forms.Label
        ''' <summary>
        ''' Each value label pairs with a caption by index, so both arrays must keep the same order.
        ''' Row i sits at y = 40 + i*24, which puts the ninth row at 232, above Button1 at 262.
        ''' </summary>
        Friend WithEvents lblnum As System.Windows.Forms.Label
        Friend WithEvents lblad As System.Windows.Forms.Label
        Friend WithEvents lblld As System.Windows.Forms.Label
        Friend WithEvents lblcg As System.Windows.Forms.Label
        Friend WithEvents lblpr As System.Windows.Forms.Label
        Friend WithEvents lblkz As System.Windows.Forms.Label
        Friend WithEvents lbldm As System.Windows.Forms.Label
        Friend WithEvents lbljzd As System.Windows.Forms.Label
        Friend WithEvents lblnandu As System.Windows.Forms.Label
        ''' <summary>
        ''' Because Button1 is the CancelButton, Esc clicks it too, so Button1_Click runs either
        ''' way.
        ''' </summary>
        Friend WithEvents Button1 As System.Windows.Forms.Button

        Private Sub InitializeComponent()
            Dim captions() As String = {"首页结果总数：", "推广链接：", "左侧推广：", "自然排名结果：", "PR≥4的网站：", "三天内快照：", "首页为域名的：", "竞争度：", "优化难度："}
            Me.lblkey = New System.Windows.Forms.Label
            Me.lblkey.Name = "lblkey"
            Me.lblnum = New System.Windows.Forms.Label
            Me.lblnum.Name = "lblnum"
            Me.lblad = New System.Windows.Forms.Label
            Me.lblad.Name = "lblad"
            Me.lblld = New System.Windows.Forms.Label
            Me.lblld.Name = "lblld"
            Me.lblcg = New System.Windows.Forms.Label
            Me.lblcg.Name = "lblcg"
            Me.lblpr = New System.Windows.Forms.Label
            Me.lblpr.Name = "lblpr"
            Me.lblkz = New System.Windows.Forms.Label
            Me.lblkz.Name = "lblkz"
            Me.lbldm = New System.Windows.Forms.Label
            Me.lbldm.Name = "lbldm"
            Me.lbljzd = New System.Windows.Forms.Label
            Me.lbljzd.Name = "lbljzd"
            Me.lblnandu = New System.Windows.Forms.Label
            Me.lblnandu.Name = "lblnandu"
            Me.Button1 = New System.Windows.Forms.Button
            Me.Button1.Name = "Button1"
            Me.SuspendLayout()
            Me.lblkey.Location = New System.Drawing.Point(12, 12)
            Me.lblkey.Size = New System.Drawing.Size(300, 18)
            Me.Controls.Add(Me.lblkey)
            Dim values() As System.Windows.Forms.Label = {Me.lblnum, Me.lblad, Me.lblld, Me.lblcg, Me.lblpr, Me.lblkz, Me.lbldm, Me.lbljzd, Me.lblnandu}
            For i As Integer = 0 To values.Length - 1
                Dim caption As New System.Windows.Forms.Label
                caption.Location = New System.Drawing.Point(12, 40 + i * 24)
                caption.Size = New System.Drawing.Size(120, 18)
                caption.Text = captions(i)
                values(i).Location = New System.Drawing.Point(140, 40 + i * 24)
                values(i).Size = New System.Drawing.Size(170, 18)
                Me.Controls.Add(caption)
                Me.Controls.Add(values(i))
            Next
            Me.Button1.Location = New System.Drawing.Point(237, 262)
            Me.Button1.Size = New System.Drawing.Size(75, 23)
            Me.Button1.Text = "关闭"
            Me.Controls.Add(Me.Button1)
            Me.CancelButton = Me.Button1
            Me.ClientSize = New System.Drawing.Size(324, 296)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "关键词竞争度分析报告"
            Me.ResumeLayout(False)
        End Sub

        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
            Me.Close()
        End Sub
    End Class
End Namespace
