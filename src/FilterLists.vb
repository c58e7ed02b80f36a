''' <summary>
''' Applies one frmFilter criterion to a list. With fHighLight at 0 the rows that do not match are
''' removed; at 1 nothing is removed and the rows that match are marked in the highlight colour.
''' </summary>
Module FilterLists
    Public fHighLight As Byte = 0

    Public Sub filterByValue(ByRef lstv As ListView, ByVal value As String, ByVal colno As Integer)
        applyMatch(lstv, Function(item) item.SubItems(colno).Text = value)
    End Sub

    Public Sub filterByTwoValue(ByRef lstv As ListView, ByVal value1 As String, ByVal value2 As String, ByVal colno As Integer)
        applyMatch(lstv, Function(item) item.SubItems(colno).Text = value1 Or item.SubItems(colno).Text = value2)
    End Sub

    ''' <summary>
    ''' Compares the column's date with fdate by day; criteria is one of =, &gt;, &lt;, &gt;= and &lt;=.
    ''' </summary>
    Public Sub filterByDate(ByRef lstv As ListView, ByVal fdate As Date, ByVal criteria As String, ByVal colno As Integer)
        applyMatch(lstv, Function(item)
                             Dim result As Integer = DateTime.Compare(CDate(item.SubItems(colno).Text).Date, fdate.Date)
                             Select Case criteria
                                 Case "=" : Return result = 0
                                 Case ">" : Return result > 0
                                 Case "<" : Return result < 0
                                 Case ">=" : Return result >= 0
                                 Case "<=" : Return result <= 0
                             End Select
                             Return False
                         End Function)
    End Sub

    Public Sub filterByDateRange(ByRef lstv As ListView, ByVal date1 As Date, ByVal date2 As Date, ByVal colno As Integer)
        applyMatch(lstv, Function(item) CDate(item.SubItems(colno).Text).Date >= date1.Date And CDate(item.SubItems(colno).Text).Date <= date2.Date)
    End Sub

    Private Sub applyMatch(ByVal lstv As ListView, ByVal isMatch As Func(Of ListViewItem, Boolean))
        ' Walks from the end so that removing a row does not skip the next one.
        For i As Integer = lstv.Items.Count - 1 To 0 Step -1
            If Not isMatch(lstv.Items(i)) Then
                If fHighLight = 0 Then lstv.Items.RemoveAt(i)
            ElseIf fHighLight = 1 Then
                lstv.Items(i).BackColor = Color.Yellow
            End If
        Next
    End Sub
End Module
