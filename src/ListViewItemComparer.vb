' Orders ListView items by the text in one subitem column, for use as a ListView item sorter. The
' constructors set the column, the direction, and optionally one column to compare as a number.
' Compare then picks a date, numeric or string comparison, and swaps its operands for descending
' order.
Imports System
Imports System.Collections
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Public Class ListViewItemComparer
    Implements IComparer
    Private col As Integer
    ''' <summary>
    ''' The first two constructors leave this at SortOrder.None (value 0), so Compare matches
    ''' neither branch and returns 0, and every pair counts as equal.
    ''' </summary>
    Private colsortorder As SortOrder
    ' No column has the number -1, so a comparer made without a numeric column sorts none as one.
    Private numericColNo As Integer = -1
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Sub New(ByVal column As Integer, ByVal setcolsortorder As SortOrder)
        col = column
        colsortorder = setcolsortorder
    End Sub
    Public Sub New(ByVal column As Integer, ByVal setcolsortorder As SortOrder, ByVal NumericColumnNo As Byte)
        col = column
        colsortorder = setcolsortorder
        numericColNo = NumericColumnNo
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            If colsortorder = SortOrder.Ascending Then
                ' Only x's text is tested with IsDate. If y's text is not a date, CDate throws,
                ' and the empty Catch makes Compare return 0.
                If IsDate(CType(x, ListViewItem).SubItems(col).Text) Then
                    Return DateTime.Compare(CDate(CType(x, ListViewItem).SubItems(col).Text), CDate(CType(y, ListViewItem).SubItems(col).Text))
                ElseIf numericColNo = col Then
                    ' The first two characters are dropped before CDbl, so "xx12.5" compares as
                    ' 12.5. A text shorter than two characters, or one that is not numeric after
                    ' the cut, throws and gives 0.
                    Return CDbl(CType(x, ListViewItem).SubItems(col).Text.Substring(2)).CompareTo(CDbl(CType(y, ListViewItem).SubItems(col).Text.Substring(2)))
                Else
                    Return String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
                End If
            ElseIf colsortorder = SortOrder.Descending Then
                If IsDate(CType(x, ListViewItem).SubItems(col).Text) Then
                    Return DateTime.Compare(CDate(CType(y, ListViewItem).SubItems(col).Text), CDate(CType(x, ListViewItem).SubItems(col).Text))
                ElseIf numericColNo = col Then
                    Return CDbl(CType(y, ListViewItem).SubItems(col).Text.Substring(2)).CompareTo(CDbl(CType(x, ListViewItem).SubItems(col).Text.Substring(2)))
                Else
                    Return String.Compare(CType(y, ListViewItem).SubItems(col).Text, CType(x, ListViewItem).SubItems(col).Text)
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
End Class
