Imports System.Globalization

''' <summary>
''' Orders the rows of a ListView by one column: as numbers where both texts are numbers, else as
''' text.
''' </summary>
Public Class ListViewComparer
    Implements IComparer

    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ''' <summary>
    ''' Rows compare as numbers only when both cells parse as invariant-culture floats, so "10"
    ''' sorts after "9". If either cell fails to parse, as with "10" against "9a", the texts are
    ''' compared instead and "10" comes first. Every row needs a subitem at m_ColumnNumber.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim string_x As String = DirectCast(x, ListViewItem).SubItems(m_ColumnNumber).Text
        Dim string_y As String = DirectCast(y, ListViewItem).SubItems(m_ColumnNumber).Text
        Dim number_x, number_y As Double
        Dim result As Integer

        If Double.TryParse(string_x, NumberStyles.Float, CultureInfo.InvariantCulture, number_x) And _
           Double.TryParse(string_y, NumberStyles.Float, CultureInfo.InvariantCulture, number_y) Then
            result = number_x.CompareTo(number_y)
        Else
            result = String.Compare(string_x, string_y)
        End If

        ' Only Descending flips the result, so Ascending and None both give ascending order.
        If m_SortOrder = SortOrder.Descending Then result = -result
        Return result
    End Function
End Class
