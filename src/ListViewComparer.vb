''' <summary>
''' Orders ListViewItems by the text in one column, and a ListView can use it as its item sorter.
''' Each comparison reads the two cells and picks a numeric comparison when both parse as numbers.
''' If they do not, it uses a date comparison when both parse as dates, and otherwise plain string
''' comparison. Descending order reuses the same tests with the operands swapped.
''' </summary>
Class ListViewComparer
    Implements System.Collections.IComparer
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, _
     ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
     Implements System.Collections.IComparer.Compare
        ' Get the objects as ListViewItems.
        Dim item_x As ListViewItem = CType(x, ListViewItem)
        Dim item_y As ListViewItem = CType(y, ListViewItem)

        ' Get the corresponding sub-item values.
        Dim string_x As String
        ' An item with too few subitems is treated as having an empty cell, so it is compared as
        ' empty text rather than raising an index error.
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If

        Dim string_y As String
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        If m_SortOrder = SortOrder.Ascending Then
            ' Testing numbers first makes "10" sort after "9", since 10 > 9 gives a positive
            ' result. Plain string comparison would put "10" first. Mixed cells fall through to
            ' the date or string test.
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                ' compare numeric
                Return CDbl(string_x).CompareTo(CDbl(string_y))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                ' compare dates
                Return String.Compare(CDate(string_x).Ticks.ToString, CDate(string_y).Ticks.ToString)
            Else
                ' Compare the two.
                Return String.Compare(string_x, string_y)
            End If

        Else

            If IsNumeric(string_x) And IsNumeric(string_y) Then
                ' compare numeric
                Return CDbl(string_y).CompareTo(CDbl(string_x))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                ' compare dates
                Return String.Compare(CDate(string_y).Ticks.ToString, CDate(string_x).Ticks.ToString)
            Else
                ' Swapping the arguments inverts every branch's result without negating it.
                Return String.Compare(string_y, string_x)
            End If
        End If
    End Function

End Class
