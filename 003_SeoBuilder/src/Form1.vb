' Declares the form's working state (string lists, a string-to-string dictionary, flags and thread
' handles), builds its controls in the constructor and, on disposal, releases the component
' container before the base form cleans up.
Imports system.math
Imports System.Data.OleDb
Imports System.ComponentModel
Imports system.text.RegularExpressions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private obj As New ListViewItemComparer
    Dim listw As New Dictionary(Of String, String)
    Dim list As New List(Of String)
    Dim list1 As New List(Of String)
    Dim list2 As New List(Of String)
    Dim listkey As New List(Of String)
    Dim listchkkws As New List(Of String)
    Dim alltags As String
    Dim checkkeypos As Integer
    Dim iskwscheck As Boolean
    Dim seook1 As Boolean
    Dim t6, t7, t8, t9, t10 As System.Threading.Thread
    Dim tCheckKeyRank As System.Threading.Thread

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit dispose, and only if a container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base cleanup still runs even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
