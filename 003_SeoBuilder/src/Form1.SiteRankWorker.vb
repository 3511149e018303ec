' Fetches ranking values for each site in list1 and records them. Each entry's text after "|"
' holds three flag characters that enable the PageRank, Alexa and Sogou lookups in that order.
' Results go to SetSeo1 by row index, then into seohis as one row per site per day.
Imports System.io
Imports System.Security.Cryptography
Imports SeoBuilder.C8Convert.HanZiToPinYin
Imports baidusearch
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim seook2 As Boolean

    Private Sub BackgroundProcessSeo1()
        ' With errors ignored, a failed lookup leaves its value at the "-" reset below, and an
        ' entry without "|" leaves every flag empty, so nothing is fetched.
        On Error Resume Next '指定继续进行当前过程，就当是错误没有发生一样。
        Dim pageRank As Object
        Dim alexa As Object
        Dim baidu As String
        Dim alexaFlag As String
        Dim sogouFlag As String
        Dim sogou As Object
        Dim listName As String
        Dim cseo1 As New CSeo
        Dim p As New PR
        For i = 0 To list1.Count - 1
            listName = list1(i)
            baidu = ""
            alexaFlag = ""
            sogouFlag = ""
            pageRank = "-"
            alexa = "-"
            sogou = "-"
            Dim str11 As String = Split(listName, "|")(0)
            ' Example: "a.com|101" gives flags 1, 0, 1, so PageRank and Sogou are fetched and
            ' Alexa stays "-".
            baidu = Mid(Split(listName, "|")(1), 1, 1)
            alexaFlag = Mid(Split(listName, "|")(1), 2, 1)
            sogouFlag = Mid(Split(listName, "|")(1), 3, 1)
            If baidu = "1" Then
                pageRank = p.GetPageRank(str11, -1)
            Else
                pageRank = "-"
            End If
            If alexaFlag = "1" Then
                alexa = cseo1.GetAlexa(str11)
            Else
                alexa = "-"
            End If
            If sogouFlag = "1" Then
                sogou = cseo1.GetSogou(str11, "")
            Else
                sogou = "-"
            End If
            SetSeo1(CStr(i), CStr(pageRank), CStr(alexa), CStr(sogou))
            ' Doubling single quotes keeps each value inside its SQL string literal.
            Dim siteText As String = Replace(str11, "'", "''")
            Dim prText As String = Replace(CStr(pageRank), "'", "''")
            Dim alexaText As String = Replace(CStr(alexa), "'", "''")
            Dim sogouText As String = Replace(CStr(sogou), "'", "''")
            Dim sql As String
            ' An existing row for this site and date is updated, so reruns on one day add no
            ' duplicates.
            If DbFun.db_check("select * from seohis where siteurl = '" & siteText & "' and addtime = '" & Date.Today & "'") Then
                sql = "update seohis set pr = '" & prText & "',alexa = '" & alexaText & "',sogourank = '" & sogouText & "' where siteurl = '" & siteText & "' and addtime = '" & Date.Today & "'"
            Else
                sql = "insert into seohis (pr,alexa,sogourank,siteurl,addtime) values ('" & prText & "','" & alexaText & "','" & sogouText & "','" & siteText & "','" & Date.Today & "')"
            End If
            DbFun.db_do(sql)
        Next
        ' Set only after the whole list is processed.
        seook2 = True
    End Sub

End Class
