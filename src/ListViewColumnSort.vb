''' <summary>
''' Comparer for ListView.ListViewItemSorter: compares the text of one subitem case-insensitively,
''' so numbers sort as text, e.g. "10" before "9".
''' </summary>
Public Class ListViewColumnSort
  Implements IComparer

  '
  ' Specifies the column to be sorted
  '
 Private ColumnToSort As Integer
 '
 ' Specifies the order in which to sort (i.e. 'Ascending').
 '
 Private OrderOfSort As SortOrder
 '
 ' Case insensitive comparer object
 '
 Private ObjectCompare As CaseInsensitiveComparer
 '
 ' Class constructor.  Initializes various elements
 '
 Public Sub New()
   ' Initialize the column to '0'
   ColumnToSort = 0

   ' Initialize the sort order to 'none'
   OrderOfSort = SortOrder.None

   ' Initialize the CaseInsensitiveComparer object
   ObjectCompare = New CaseInsensitiveComparer()
 End Sub


   ''' <summary>
   ''' Every item needs a subitem at SortColumn, or the indexer throws. With Order None every pair
   ''' compares equal.
   ''' </summary>
   Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
       Dim nCompareResult As Integer
       '
       ' Cast the objects to be compared to ListViewItem objects
       '
       Dim listviewX As ListViewItem = CType(x, ListViewItem)
       Dim listviewY As ListViewItem = CType(y, ListViewItem)
       ' Compare the two items
       nCompareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)

       '
       ' Calculate correct return value based on object comparison
       '
       If (OrderOfSort = SortOrder.Ascending) Then
           ' Ascending sort is selected, return normal result of compare operation
           Return nCompareResult
       ElseIf (OrderOfSort = SortOrder.Descending) Then
           ' Descending sort is selected, return negative result of compare operation
           Return (-nCompareResult)
       Else
           ' Return '0' to indicate they are equal
           Return 0
       End If
   End Function


Public Property SortColumn() As Integer
  ' get for property SortColumn
    Get
      Return ColumnToSort
    End Get

  ' set for property SortColumn
   Set(value As Integer)
       ColumnToSort = value
   End Set
End Property
Public Property Order() As SortOrder
  ' get for property SortOrder
  Get
      Return OrderOfSort
   End Get

  ' set for property SortOrder
   Set(value As SortOrder)
       OrderOfSort = value
   End Set
End Property

   ''' <summary>
   ''' The arrow follows lv.Sorting, not a sorter's Order: only Ascending shows ▲, None and
   ''' Descending show ▼.
   ''' </summary>
   Public Shared Sub ShowSortDirection(lv As ListView, iSortCol As Integer)

       ' With iCase 2 the marker goes in front of the header text; 1 appends it instead.
       Const iCase As Byte = 2
       ' 0 - Liste ohne Hashtable (ColumnHeaders(iSortCol).Text als Schlüssel nehmen)
       ' 1 - Liste mit Hashtable (herkömmlicher Text aus ColumnHeaders(iSortCol).Text VBUP084 entfernt Tag von iSortCol)
       ' 2 - Wie 1, nur ohne Pfeilzeichen, sondern als Vorzeichen

       Dim bSortDirection As Boolean

       If lv Is Nothing Then
           Exit Sub
       End If

       bSortDirection = (lv.Sorting = SortOrder.Ascending)

       If iCase = 1 Then
           Dim sUp As String
           Dim sDown As String
           Dim sText As String

           sUp = "  ▲"
           sDown = "  ▼"
           For Each colHeader As ColumnHeader In lv.Columns
               sText = colHeader.Text
               sText = sText.Replace(sUp, "")
               sText = sText.Replace(sDown, "")
               colHeader.Text = sText
           Next
           If iSortCol < lv.Columns.Count Then
               With lv.Columns(iSortCol)
                   .Text = .Text & If(bSortDirection, sUp, sDown)
               End With
           End If
       Else
           Dim sDown As String
           Dim sUp As String
           Dim sText As String

           sUp = "▲  "
           sDown = "▼  "
           ' Markers are stripped from every header first, so at most one remains, e.g. "▼  Name"
           ' becomes "Name", then "▲  Name".
           For Each colHeader As ColumnHeader In lv.Columns
               sText = colHeader.Text
               sText = sText.Replace(sUp, "")
               sText = sText.Replace(sDown, "")
               colHeader.Text = sText
           Next
           ' iSortCol must not be negative; a value past the last column leaves every header
           ' unmarked.
           If iSortCol < lv.Columns.Count Then
               Dim sColText As String
               sColText = If(bSortDirection, sUp, sDown)
               sColText &= lv.Columns(iSortCol).Text
               lv.Columns(iSortCol).Text = sColText
           End If
       End If


   End Sub
End Class
