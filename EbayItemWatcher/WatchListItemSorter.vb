' Orders ListView rows by the text of one subitem column, case-insensitively, ascending or
' descending. Assigning the current column again flips the direction, while a new column keeps
' whatever direction is set.
Imports System.Collections

Public Class WatchListItemSorter
    Implements IComparer

#Region "Private Variables"

    Private _ColumnNumber As Integer
    Private _Direction As SortOrder = SortOrder.Ascending

#End Region

#Region "Public Properties"

    Public Property SortColumn() As Integer
        Get
            Return _ColumnNumber
        End Get
        Set(ByVal Value As Integer)
            ' Re-setting the same column toggles direction, so setting column 2 twice gives
            ' Ascending then Descending.
            If _ColumnNumber = Value Then
                If SortDirection = SortOrder.Ascending Then
                    SortDirection = SortOrder.Descending
                Else
                    SortDirection = SortOrder.Ascending
                End If
            Else
                _ColumnNumber = Value
            End If
        End Set
    End Property

    Public Property SortDirection() As SortOrder
        Get
            Return _Direction
        End Get
        Set(ByVal Value As SortOrder)
            _Direction = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ' Public method to implement the IComparer interface.
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Select Case SortDirection
            Case SortOrder.Ascending
                ' Comparison is textual, so "10" sorts before "9"; True ignores case.
                Return String.Compare(CType(x, ListViewItem).SubItems(SortColumn).Text, CType(y, ListViewItem).SubItems(SortColumn).Text, True)
            Case SortOrder.Descending
                ' Swapping x and y reverses the ascending order.
                Return String.Compare(CType(y, ListViewItem).SubItems(SortColumn).Text, CType(x, ListViewItem).SubItems(SortColumn).Text, True)
        End Select

    End Function

#End Region

End Class
