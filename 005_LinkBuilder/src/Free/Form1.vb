' Holds the form's shared state (a large untyped two-dimensional array, several string-keyed
' dictionaries and lists, and two flags), plus construction and disposal of its controls.
Imports System.ComponentModel
Imports System.Management
Imports Microsoft.Win32
Imports System.Web
Imports LinkBase


Namespace Free

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB array bounds are inclusive, so each dimension takes indices 0 to 1000; with no type
    ''' given, the elements are Object.
    ''' </summary>
    Dim PageLinksList(1000, 1000)
    Dim obj As New ListViewItemComparer
    Dim linkH As New Dictionary(Of Integer, Dictionary(Of String, String))
    Dim listHeader As New Dictionary(Of String, Dictionary(Of String, String))
    Dim listLink As New Dictionary(Of String, Dictionary(Of String, String))
    Dim listW As New Dictionary(Of String, String)
    Dim listPr As New Dictionary(Of String, String)
    Dim list As New List(Of String)
    Dim list1 As New List(Of String)
    Dim list2 As New List(Of String)
    Dim listH As New Dictionary(Of String, Dictionary(Of String, String))
    Dim listHeader111 As New Dictionary(Of String, Links)
    Dim listLink111 As New Dictionary(Of String, String)
    Dim listCheck As New Dictionary(Of String, String)
    Dim checkbadgo As Boolean = True
    Dim checkbadok As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

End Namespace
