Imports System.Security.Cryptography
Imports System.IO.StringWriter
Imports QuateTor.modIdGeneration
Imports System.Windows.Forms

Module modControls


    ''' <summary>
    ''' Sort My listview, call this function
    ''' </summary>
    ''' <param name="MyListView"></param>
    ''' <param name="SortColumn"></param>
    ''' <param name="bAscending"></param>
    ''' <remarks></remarks>
    Public Sub SortMyListView(ByVal MyListView As ListView, ByRef SortColumn As Integer, Optional ByVal bAscending As Boolean = False)
        'set sorting to ascending
        'SortColumn is the column clicked
        Try

            'set order
            If bAscending = True Then
                MyListView.Sorting = SortOrder.Ascending
            Else
                MyListView.Sorting = SortOrder.Descending
            End If

            MyListView.ListViewItemSorter = New ListViewItemComparer(SortColumn, MyListView.Sorting)
            MyListView.Sort()

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' SortColumn is ByRef so the caller keeps it between clicks: a new column always starts
    ''' ascending, the same column toggles, e.g. clicking column 2 twice gives ascending then
    ''' descending.
    ''' </summary>
    Public Sub SortMyListViewFromColumn(ByVal MyListView As ListView, ByVal e As System.Windows.Forms.ColumnClickEventArgs, ByRef SortColumn As Integer, Optional ByVal ForceAscending As Boolean = False)
        Try
            'set sorting to ascending
            'SortColumn is the column clicked

            'if sort column has changed, ascending
            If e.Column <> SortColumn Then
                'reset the sort order
                SortColumn = e.Column
                MyListView.Sorting = SortOrder.Ascending
            Else
                If ForceAscending = True Then
                    'force sort to ascending
                    MyListView.Sorting = SortOrder.Ascending
                Else
                    'reverse sort from ascending to descending or symmetrical.....
                    If MyListView.Sorting = SortOrder.Ascending Then
                        MyListView.Sorting = SortOrder.Descending
                    Else
                        MyListView.Sorting = SortOrder.Ascending
                    End If
                End If
            End If

            'perform the sort with these new sort options
            MyListView.ListViewItemSorter = New ListViewItemComparer(e.Column, MyListView.Sorting)
            MyListView.Sort()

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Compares by index against a snapshot list and returns True when the item counts differ, on
    ''' the first differing item or subitem text, or on any exception.
    ''' </summary>
    Public Function MyListviewChanged(ByRef MyListview As ListView, ByRef MyListviewCompare As ListView) As Boolean

        Dim icount As Integer = 0
        MyListviewChanged = True

        Try
            If MyListview.Items.Count <> MyListviewCompare.Items.Count Then Exit Try
            'go thru the listview and compare all items
            For i As Integer = 0 To MyListview.Items.Count - 1

                If MyListviewCompare.Items(i).Text = MyListview.Items(i).Text Then

                    For iSubItem As Integer = 0 To MyListview.Items(i).SubItems.Count - 1
                        'first text,.. if equal go further down to subitem
                        If MyListviewCompare.Items(i). _
                            SubItems(iSubItem).Text = MyListview.Items(i). _
                            SubItems(iSubItem).Text Then
                        Else
                            icount = icount + 1
                            ' Exit Try skips the assignment of False, so the result stays True.
                            Exit Try
                        End If
                    Next

                Else
                    icount = icount + 1
                    Exit Try
                End If
            Next

            MyListviewChanged = False

        Catch ex As Exception
            Debug.Print(ex.Message)
            MyListviewChanged = True
        End Try
        'if icount > 0 then listview changed
        If icount > 0 Then MyListviewChanged = icount > 0

        ' On change the snapshot is refreshed, so the next call compares against the current
        ' contents.
        If MyListviewChanged = True Then
            If CloneMyListView(MyListview, MyListviewCompare) = True Then
            End If

        End If

        Return MyListviewChanged
    End Function

    ''' <summary>
    ''' Items are cloned because a ListViewItem can belong to only one ListView; adding the same
    ''' instance to a second one throws. On failure the target may be partly filled.
    ''' </summary>
    Public Function CloneMyListView(ByRef SourceListView As ListView, ByRef TargetListView As ListView) As Boolean
        Dim MyListItem As ListViewItem

        CloneMyListView = False
        Try
            TargetListView.Items.Clear()

            For Each MyListItem In SourceListView.Items
                TargetListView.Items.Add(MyListItem.Clone)
            Next

            CloneMyListView = True

        Catch ex As Exception
            Debug.Print(ex.Message)
            CloneMyListView = False
        End Try

    End Function

    Public Sub SelectUnSelectListviewItems(ByRef MyListView As ListView, ByVal DoSelect As Boolean)
        Dim ListItem As ListViewItem
        'selects or unselect all items
        Try
            For Each ListItem In MyListView.Items
                ListItem.Selected = DoSelect
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Selects every row whose column iCol text equals sValue exactly (column 0 is the item text)
    ''' and deselects the rest; an iCol past a row's subitems stops the loop there.
    ''' </summary>
    Public Sub SelectOneItemInListView(ByRef MyListView As ListView, ByVal iCol As Integer, ByVal sValue As String)
        'select where col is and value
        Dim ListItem As ListViewItem
        Try
            For Each ListItem In MyListView.Items
                If ListItem.SubItems(iCol).Text = sValue Then
                    ListItem.Selected = True
                Else
                    ListItem.Selected = False
                End If
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''This class is an implementation of the 'IComparer' interface. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ListViewItemComparer
        Implements IComparer
        ''' <summary>
        ''' Index into SubItems; 0 is the item's own text.
        ''' </summary>
        Private col As Integer
        Private order As SortOrder
        Public Sub New()
            col = 0
            order = SortOrder.Ascending
        End Sub
        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            col = column
            Me.order = order
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim returnVal As Integer = -1
            ' Culture-aware text comparison, so numbers sort as text: "10" comes before "9". A row
            ' with fewer subitems than col throws.
            returnVal = [String].Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
            'Determine whether the sort order is descending.
            If order = SortOrder.Descending Then
                'Invert the value returned by String.Compare. 

                returnVal *= -1
            End If
            Return returnVal
        End Function

    End Class

End Module
