Imports LinkBase.CommonFun
Imports LinkBase.PublicVariable
Imports LinkBase.SysModule

Namespace Free
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private chkdomain As Boolean
    Friend WithEvents TreeView6 As System.Windows.Forms.TreeView
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox

#Region "无关功能"
    ''返回正确的http地址
    Private Function GetTrueUrl(ByVal p As String, ByVal u As String) As String
        On Error Resume Next
        If InStr(p, "/tool/wea") <> 0 Then Debug.Print("1")
        ' A query-only link replaces the page's own query: "a.com/s?q=1" with "?q=2" gives
        ' "a.com/s?q=2". This path returns before the scheme is added.
        If Strings.Left(u, 1) = "?" Then
            If InStr(p, "?") <> 0 Then
                Return Split(p, "?")(0) & u
            Else
                Return p & u
            End If
        End If
        If InStr(p.ToLower, "http://") <> 0 Then p = p.ToLower.Replace("http://", "")
        Dim domain As String
        Dim path As String = ""
        If InStr(p, "/") <> 0 Then
            domain = Split(p, "/")(0)
        Else
            domain = p
        End If
        If Strings.Right(domain, 1) = "/" Then domain = Strings.Left(domain, domain.Length - 1)
        If Strings.Left(u, 1) = "/" Then
            GetTrueUrl = domain & u
        Else
            Dim ubound1, ubound2, i As Integer
            Dim up(), pp() As String
            If InStr(u, "../") <> 0 Then
                up = Strings.Split(u, "../") '实际上应喊为目录个数
                pp = Strings.Split(u, "/")
                ubound1 = UBound(up)
                ubound2 = UBound(pp)
                For i = 0 To ubound2 - ubound1
                    path = path & pp(i) & "/"
                Next
                GetTrueUrl = path & u
            Else
                Dim uia As Object = Split(p, "/")
                ' A last segment with a dot or "?" is taken as a page and dropped:
                ' "a.com/x/p.html" with "b.html" gives "a.com/x/b.html".
                If (uia(UBound(uia)).ToString.IndexOf(".") > 0 Or uia(UBound(uia)).ToString.IndexOf("?") >= 0) And UBound(uia) > 0 Then
                    GetTrueUrl = Replace(p, uia(UBound(uia)).ToString, "") & u
                Else
                    GetTrueUrl = p & "/" & u

                End If

            End If
        End If
        Return "http://" & GetTrueUrl.Replace("//", "/")
    End Function

    '检查是否是要过滤掉的地址
    Private Function checkurl(ByVal p As String, ByVal u As String) As String
        On Error Resume Next
        p = p.ToLower.Replace("http://", "")
        u = u.ToLower.Replace("http://", "")
        If InStr(u, "baidu.com") <> 0 Then Debug.Print("1")
        ' Links carrying the current address after "=" count as leaving the site, even though they
        ' contain it.
        If InStr(u, "=" & p) <> 0 Then
            Return True
        End If
        checkurl = False
        If InStr(u, p) <> 0 Then
            Return False
        End If
        checkurl = True
        If chkdomain = True Then
            If Strings.Right(p, 1) = "/" Then p = Strings.Left(p, p.Length - 1)
            If InStr(p, "/") <> 0 Then
                p = Split(p, "/")(0)
            End If
            Dim ppa() As String = Strings.Split(p, ".")
            Dim mp As String = ppa(UBound(ppa) - 1) & "." & ppa(UBound(ppa))
            If InStr(u, "=" & mp) <> 0 Then
                Return True
            End If
            checkurl = False
            If InStr(u, mp) <> 0 Then
                checkurl = False
            Else
                checkurl = True
            End If
        End If

    End Function

    '检查重复
    Private Function checkdup(ByVal u As String) As TreeNode
        Dim i As Integer
        For i = 0 To (TreeView6.Nodes.Count - 1)
            If TreeView6.Nodes(i).Text = u Then
                Return TreeView6.Nodes(i)
            End If
        Next
        Return Nothing
    End Function

    '检查不和谐
    Private Function checkbad(ByVal u As String) As String
        Dim i As Integer
        For i = 0 To (TreeView6.Nodes.Count - 1)
            ' Substring match, first hit wins; an empty key means no flagged node.
            If InStr(TreeView6.Nodes(i).Text, u) <> 0 Then
                Return TreeView6.Nodes(i).ImageKey
            End If
        Next
        Return ""
    End Function

    '检查重复，针对子节点
    Private Function checkmult(ByVal u As String, ByVal nodex As TreeNode) As Boolean
        Dim i As Integer
        For i = 0 To (nodex.Nodes.Count - 1)
            ' Only direct children are checked, ignoring case and surrounding spaces.
            If nodex.Nodes(i).Text.Trim.ToLower = u.Trim.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function checkmult1(ByVal u As String) As String
        On Error Resume Next
        Dim i As Integer
        For i = 0 To (Me.ComboBox3.Items.Count - 1)
            ' Items are "label$value"; the label comes back lowercased.
            If Split(Me.ComboBox3.Items(i).ToString.ToLower.Trim, "$")(1) = u.ToLower.Trim Then
                Return Split(Me.ComboBox3.Items(i).ToString.ToLower.Trim, "$")(0)
            End If
        Next
        Return ""
    End Function
#End Region

End Class
End Namespace
