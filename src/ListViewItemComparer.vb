''' <summary>
''' Orders ListView rows by the text of one subitem, as the non-generic IComparer that WinForms
''' ListView sorting takes. The column and the direction are fixed when the comparer is built.
''' </summary>
Friend Class ListViewItemComparer
    Implements IComparer

    Private intCol As Integer = 0
    Private intSort As Integer = 0

    ''' <summary>
    ''' Leaves the defaults: column 0, ascending.
    ''' </summary>
    Sub New()

    End Sub

    Sub New(ByVal column As Integer, ByVal sortflg As Integer)

        intCol = column
        intSort = sortflg

    End Sub

    Public Overloads Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
                   Implements IComparer.Compare

        ' An intSort of 0 gives ascending culture-aware text order, and any other value negates
        ' the result to reverse it; numbers compare as text, so "10" sorts before "9".
        If intSort = 0 Then

            Return String.Compare(CType(x, ListViewItem).SubItems(intCol).Text, _
                        CType(y, ListViewItem).SubItems(intCol).Text)

        Else

            Return -(String.Compare(CType(x, ListViewItem).SubItems(intCol).Text, _
                        CType(y, ListViewItem).SubItems(intCol).Text))

        End If

    End Function
End Class
