' Orders ListView items by the text of one column. Both cells are compared as numbers when each is
' numeric, otherwise as dates when each parses, and otherwise as strings. Any order other than
' Ascending swaps the operands, so it sorts descending.
Option Strict On
Class ListViewComparer
    Implements System.Collections.IComparer
    ''' <summary>
    ''' Zero-based SubItems index; index 0 is the item's own text.
    ''' </summary>
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder
    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Try
            Dim item_x As ListViewItem = CType(x, ListViewItem)
            Dim item_y As ListViewItem = CType(y, ListViewItem)
            Dim string_x As String
            ' A missing cell counts as empty text. For example, column 3 on an item with 2
            ' subitems gives "".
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
            If (m_SortOrder = SortOrder.Ascending) Then
                ' The numeric test comes first, so "10" against "9" returns 1, where a string
                ' compare would return -1. Both sides are always tested because And does not
                ' short-circuit.
                If IsNumeric(string_x) And IsNumeric(string_y) Then
                    Return CDbl(string_x).CompareTo(CDbl(string_y))
                ElseIf IsDate(string_x) And IsDate(string_y) Then
                    ' IsDate and Date.Parse follow the current culture, so the same text can order
                    ' differently on other locales.
                    Return Date.Parse(string_x).CompareTo(Date.Parse(string_y))
                Else
                    Return String.Compare(string_x, string_y)
                End If
            Else
                ' SortOrder.None also reaches this branch and sorts descending.
                If IsNumeric(string_x) And IsNumeric(string_y) Then
                    Return CDbl(string_y).CompareTo(CDbl(string_x))
                ElseIf IsDate(string_x) And IsDate(string_y) Then
                    Return Date.Parse(string_y).CompareTo(Date.Parse(string_x))
                Else
                    Return String.Compare(string_y, string_x)
                End If
            End If
        Catch ex As Exception
            Return CInt("")
        End Try
    End Function
End Class
