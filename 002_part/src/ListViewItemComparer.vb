Imports System.Windows.Forms
Imports System.Collections

''' <summary>
''' Sorts ListView items by one column's text; a caller sets Column, Type and Sorting, and every
''' Compare call reads those current values.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer
#Region "Windows Management Code"

    ''' <summary>
    ''' Subitem index; 0 is the item's own text.
    ''' </summary>
    Private col As Integer = 0
    ''' <summary>
    ''' Left unset, this is SortOrder.None, so results come back reversed until Sorting is assigned.
    ''' </summary>
    Private objSort As SortOrder
    Private objComparedType As ComparedType = ComparedType.IsString

    Public Enum ComparedType
        IsString = 0
        IsDate = 1
        IsNumeric = 2
    End Enum

    ''' <summary>
    ''' The brackets let the keyword Type serve as a property name.
    ''' </summary>
    Public Property [Type]() As ComparedType
        Get
            Return objComparedType
        End Get
        Set(ByVal Value As ComparedType)
            objComparedType = Value
        End Set
    End Property

    Public Property Sorting() As SortOrder
        Get
            Return objSort
        End Get
        Set(ByVal Value As SortOrder)
            objSort = Value
        End Set
    End Property

    Public Property Column() As Integer
        Get
            Return col
        End Get
        Set(ByVal Value As Integer)
            col = Value
        End Set
    End Property

    ' Comparison function
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        ' Cells that are not dates or numbers sort after valid ones, and among themselves by text.
        Dim result As Integer = 0
        ' Both arguments must be ListViewItem and must have a subitem at col, or the cast or the
        ' index throws.
        Dim xText As String = CType(x, ListViewItem).SubItems(col).Text
        Dim yText As String = CType(y, ListViewItem).SubItems(col).Text

        Select Case objComparedType
            Case ComparedType.IsDate
                Dim xIsDate As Boolean = IsDate(xText)
                Dim yIsDate As Boolean = IsDate(yText)
                If xIsDate AndAlso yIsDate Then
                    ' This is only reached when IsDate accepted both strings, so CDate does not
                    ' fail here.
                    result = DateTime.Compare(CDate(xText), CDate(yText))
                ElseIf xIsDate OrElse yIsDate Then
                    result = If(xIsDate, -1, 1)
                Else
                    result = String.Compare(xText, yText)
                End If
            Case ComparedType.IsNumeric
                Dim xValue As Decimal
                Dim yValue As Decimal
                Dim xIsNumber As Boolean = TryToDecimal(xText, xValue)
                Dim yIsNumber As Boolean = TryToDecimal(yText, yValue)
                If xIsNumber AndAlso yIsNumber Then
                    result = System.Decimal.Compare(xValue, yValue)
                ElseIf xIsNumber OrElse yIsNumber Then
                    ' For example, x "5" and y "abc" give -1, which places the number first in
                    ' ascending order.
                    result = If(xIsNumber, -1, 1)
                Else
                    result = String.Compare(xText, yText)
                End If
            ' Text order puts "10" before "9", so numbers need IsNumeric.
            Case ComparedType.IsString : result = String.Compare(xText, yText)
        End Select

        ' Any order other than Ascending, None included, reverses the result.
        If objSort = SortOrder.Ascending Then Return result
        ' Descending flips the sign, so 3 against 7 gives -1, which turns to 1 and puts 7 first.
        Return -result

    End Function

    ''' <summary>
    ''' Returns False instead of throwing, and callers only use value when the result is True.
    ''' </summary>
    Private Shared Function TryToDecimal(ByVal text As String, ByRef value As Decimal) As Boolean
        Try
            ' Text CDec cannot read, such as an empty cell, raises InvalidCastException, and
            ' values outside Decimal range raise OverflowException; both give False.
            value = CDec(text)
            Return True
        Catch ex As InvalidCastException
            Return False
        Catch ex As OverflowException
            Return False
        End Try
    End Function
#End Region
End Class
