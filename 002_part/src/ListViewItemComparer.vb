Imports System.Windows.Forms
Imports System.Collections

Public Class ListViewItemComparer
    Implements IComparer
#Region "Windows Management Code"

    ''' <summary>
    ''' Subitem index; 0 is the item's own text.
    ''' </summary>
    Private col As Integer = 0
    Private objSort As SortOrder
    Private objComparedType As ComparedType = ComparedType.IsString

    Public Enum ComparedType
        IsString = 0
        IsDate = 1
        IsNumeric = 2
    End Enum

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

        ' Stays -1 when a date column holds text that is not a date, so such rows are never
        ' reported equal.
        Dim result As Integer = -1

        Select Case objComparedType
            Case ComparedType.IsDate : If IsDate(CType(x, ListViewItem).SubItems(col).Text) AndAlso IsDate(CType(y, ListViewItem).SubItems(col).Text) Then _
                    result = DateTime.Compare(CDate(CType(x, ListViewItem).SubItems(col).Text), CDate(CType(y, ListViewItem).SubItems(col).Text))
            ' CDec raises an exception when either cell is not a number.
            Case ComparedType.IsNumeric : result = System.Decimal.Compare(CDec(CType(x, ListViewItem).SubItems(col).Text), CDec(CType(y, ListViewItem).SubItems(col).Text))
            ' Text order puts "10" before "9", so numbers need IsNumeric.
            Case ComparedType.IsString : result = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
        End Select

        ' Any order other than Ascending, None included, reverses the result.
        If objSort = SortOrder.Ascending Then Return result
        Return -result

    End Function
#End Region
End Class
