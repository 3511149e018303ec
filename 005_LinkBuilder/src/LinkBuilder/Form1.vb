' Holds the main window's state: a list-view sorting comparer, nested string-keyed dictionaries,
' string lists, flags and text fields, all set up when the form is built. The constructor runs
' InitializeComponent, and Dispose frees the component container before the base form cleans up.
Imports System.ComponentModel
Imports System.Web
Imports System.Management
Imports LinkBase
Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As IContainer

    Private obj As New ListViewItemComparer                 '排序
    Private linkH As New Dictionary(Of Integer, Dictionary(Of String, String))                                         'linkheader
    Private listHeader As New Dictionary(Of String, Dictionary(Of String, String))
    Private listLink As New Dictionary(Of String, Dictionary(Of String, String))
    Private listW As New Dictionary(Of String, String)
    Private listPr As New Dictionary(Of String, String)
    Private list As New List(Of String)
    Private list1 As New List(Of String)
    Private list2 As New List(Of String)
    Private listH As New Dictionary(Of String, Dictionary(Of String, String))
    Private listHeader111 As New Dictionary(Of String, Links)
    Private listLink111 As New Dictionary(Of String, String)
    Private listCheck As New Dictionary(Of String, String)
    ''' <summary>
    ''' checkbadgo starts True and checkbadok starts False; chklinktxt, lastexport and alltags keep
    ''' their defaults of False and Nothing.
    ''' </summary>
    Private checkbadgo As Boolean = True
    Private checkbadok As Boolean = False
    Private chklinktxt As Boolean
    Private lastexport As String
    Private alltags As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is freed only on explicit disposal, and is skipped when none was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
