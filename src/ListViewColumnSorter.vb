Option Strict On
Option Explicit On 
''' <summary>
''' Comparer for ListView.ListViewItemSorter: compares the text of one column case-insensitively, so
''' numbers sort as text, e.g. "10" before "9".
''' </summary>
Public Class ListViewColumnSorter
    Implements System.Collections.IComparer

    ''' <summary>Kolom om op te sorteren:</summary>
    Private ColumnToSort As Integer
    ''' <summary>Order of sorting:</summary>
    Private OrderOfSort As System.Windows.Forms.SortOrder
    ''' <summary>Objects to be compared.</summary>
    Private ObjectCompare As System.Collections.CaseInsensitiveComparer

    ''' <summary>Class constructor. Initializes variables.</summary>
    Public Sub New()
        ' Initialize the column to '0'.
        ColumnToSort = 0

        ' Initialize the sort order to 'none'.
        OrderOfSort = System.Windows.Forms.SortOrder.None

        ' Initialize the CaseInsensitiveComparer object.
        ObjectCompare = New System.Collections.CaseInsensitiveComparer()
    End Sub

    ''' <summary>This method is inherited from the IComparer interface.
    '''   It compares the two objects passed using a case insensitive comparison.</summary>
    '''   <param name="x">First object to be compared.</param>
    '''  <param name="y">Second object to be compared.</param>
    ''' <returns>The result of the comparison. "0" if equal, negative if "x" is less than "y" and positive if "x" is greater the "y".</returns>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim compareResult As Integer
        Dim listviewX As System.Windows.Forms.ListViewItem
        Dim listviewY As System.Windows.Forms.ListViewItem

        ' Cast the objects to be compared to ListViewItem objects.
        listviewX = CType(x, System.Windows.Forms.ListViewItem)
        ' Items that are not ListViewItem objects throw InvalidCastException here.
        listviewY = CType(y, System.Windows.Forms.ListViewItem)

        ' Compare the two items.
        compareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)

        ' Calculate the correct return value based on the object comparison.
        If (OrderOfSort = System.Windows.Forms.SortOrder.Ascending) Then
            ' Ascending sort is selected, return the normal result of the compare operation.
            Return (compareResult)
        ElseIf (OrderOfSort = System.Windows.Forms.SortOrder.Descending) Then
            ' Descending sort is selected, return the negative result of the compare operation.
            Return (-compareResult)
        Else
            ' Return '0' to indicate that they are equal.
            Return (0)
        End If
    End Function

    ''' <summary>Gets or sets the number of the column to which to apply the sorting operation (Defaults to '0').</summary>
    Public Property SortColumn() As Integer
        Set(ByVal Value As Integer)
            ' Only stores the index; the list view is not re-sorted until its Sort is called.
            ColumnToSort = Value
        End Set

        Get
            Return (ColumnToSort)
        End Get
    End Property

    ''' <summary>Gets or sets the order of sorting to apply (for example, 'Ascending' or 'Descending').</summary>
    Public Property Order() As System.Windows.Forms.SortOrder
        Set(ByVal Value As System.Windows.Forms.SortOrder)
            ' With None every pair compares equal, so sorting leaves no defined order; Descending
            ' just negates the ascending result.
            OrderOfSort = Value
        End Set

        Get
            Return (OrderOfSort)
        End Get
    End Property

End Class
