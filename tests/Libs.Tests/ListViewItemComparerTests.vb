''' <summary>
''' Sorts the second column of a real ListView through ListViewItemComparer for each compared type
''' and order: the control is built, the comparer is set as ListViewItemSorter and Sort is called,
''' and the cells are then read back in display order.
''' </summary>
Public Class ListViewItemComparerTests
    Private Shared Function Sorted(type As ListViewItemComparer.ComparedType, order As SortOrder, ParamArray cells() As String) As String()
        Using lv As New ListView()
            ' Creating the control and reading Handle make the native list exist before any items
            ' or Sort reach it.
            lv.CreateControl()
            Dim handle = lv.Handle
            For Each c In cells
                ' The cell under test is sub-item 1, behind a fixed first cell, which matches
                ' Column = 1.
                lv.Items.Add(New ListViewItem(New String() {"row", c}))
            Next
            Dim comparer As New ListViewItemComparer
            comparer.Type = type
            comparer.Column = 1
            comparer.Sorting = order
            lv.ListViewItemSorter = comparer
            lv.Sort()
            Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
        End Using
    End Function

    ' A column sorted as text, number and date, both ways.
    <Fact>
    Public Sub SortsTextNumbersAndDatesBothWays()
        ' As text, "10" comes before "9" because "1" precedes "9", and digits precede letters.
        Assert.Equal({"10", "9", "a"}, Sorted(ListViewItemComparer.ComparedType.IsString, SortOrder.Ascending, "9", "a", "10"))
        Assert.Equal({"10", "9", "2"}, Sorted(ListViewItemComparer.ComparedType.IsNumeric, SortOrder.Descending, "9", "2", "10"))
        ' As numbers, the same kind of cells give 2, 9, 10, an order that text sorting would not
        ' give.
        Assert.Equal({"2", "9", "10"}, Sorted(ListViewItemComparer.ComparedType.IsNumeric, SortOrder.Ascending, "9", "10", "2"))
        Assert.Equal({"2010-12-01", "2011-01-05", "2011-02-01"},
                     Sorted(ListViewItemComparer.ComparedType.IsDate, SortOrder.Ascending, "2011-02-01", "2010-12-01", "2011-01-05"))
        Assert.Equal({"2011-02-01", "2011-01-05", "2010-12-01"},
                     Sorted(ListViewItemComparer.ComparedType.IsDate, SortOrder.Descending, "2011-01-05", "2011-02-01", "2010-12-01"))
        ' A cell that is not a number or a date sorts after the others.
        Assert.Equal({"9", "10", ""}, Sorted(ListViewItemComparer.ComparedType.IsNumeric, SortOrder.Ascending, "9", "", "10"))
        Assert.Equal({"2010-12-01", "2011-01-05", "-"}, Sorted(ListViewItemComparer.ComparedType.IsDate, SortOrder.Ascending, "-", "2011-01-05", "2010-12-01"))
    End Sub
End Class
