Imports System
Imports System.Data
Imports System.Xml
Imports System.Windows.Forms

Module modXML

    ' Purpose        : Will read data from XML reference files to a listview
    '
    ' Input          : ByRef MyListView As ListView - Allows us to send the changes back via reference
    '
    ' Output         : XmlToListview = True or False
    '                : The MyListView is the variable to look at for results

    'http://support.microsoft.com/kb/326025

    'Notes: This simply reads the information from the Schedules.xml file
    'and places it into a listview object

    Private msPathOfXMLFile As String = My.Application.Info.DirectoryPath & "\Schedules.xml"

    ''' <summary>
    ''' Replaces every list item with the rows of the first table. Row column i becomes subitem i,
    ''' so list columns follow ScheduleList_Enum order.
    ''' </summary>
    Public Function XmlToListview(ByRef MyListView As ListView) As Boolean
        XmlToListview = False
        'Create a new dataset in memory
        Dim ds As New DataSet()
        Try

            If ReadMyXMLFile(ds) Then
                MyListView.Items.Clear()
                Dim mItem As ListViewItem
                Dim dr As DataRow
                For Each dr In ds.Tables(0).Rows
                    'First record for each item
                    mItem = MyListView.Items.Add(dr(0).ToString)
                    'Now Add the rest of the columns
                    For intCol As Integer = 1 To ds.Tables(0).Columns.Count - 1
                        mItem.SubItems.Add(dr(intCol).ToString)
                    Next
                Next
            End If

            ' True whenever no exception escapes, even if the file could not be read and the list
            ' was left as it was.
            XmlToListview = True

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            ds = Nothing
        End Try
    End Function

    ' Purpose        : Will write data from a listview to XML reference files
    '
    ' Input          : ByRef MyListView As ListView - Allows us to send the changes back via reference
    '
    ' Output         : ListviewToXml = True or False
    '                : The MyListView is the variable to look at for results

    Public Function ListviewToXml(ByRef MyListView As ListView) As Boolean
        ListviewToXml = False
        'Create a new dataset in memory
        Dim ds As New DataSet()
        Try
            Dim fi As IO.FileInfo = New IO.FileInfo(msPathOfXMLFile)

            ' The file must exist before the merge so that ReadMyXMLFile has a table to update.
            If fi.Exists Then
            Else
                GenerateBlankXML(msPathOfXMLFile)
            End If
            fi = Nothing

            If ReadMyXMLFile(ds) Then
                Dim bAllSaved As Boolean = True

                ' Items are merged by KeyID. Rows whose KeyID is no longer in the list are kept in
                ' the file.
                For Each mItem As ListViewItem In MyListView.Items
                    If AddOrUpdateMyTable(ds, mItem) Then
                        'Good
                    Else
                        ' The other items are still written, but the result is False.
                        bAllSaved = False
                    End If
                Next

                ' Rows removed with Delete are left out of the written file.
                ds.WriteXml(msPathOfXMLFile)
                ListviewToXml = bAllSaved
            End If

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            ds = Nothing
        End Try
    End Function

    'PRIVATE Functions called in the course of the public functions

    Private Function MyListItemByKeyID(ByRef MyListView As ListView, ByVal MyKeyID As String) As ListViewItem
        Dim lvi As ListViewItem = Nothing
        Try

            For Each mItem As ListViewItem In MyListView.Items
                ' The first item with a matching KeyID wins, and a clone is returned, so changes
                ' to it do not reach the list.
                If mItem.SubItems(modPrograms.ScheduleList_Enum.KeyID).Text = MyKeyID Then
                    lvi = mItem.Clone
                    Exit For
                End If
            Next

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Return lvi

    End Function

    Private Function AddOrUpdateMyTable(ByRef MyDataset As DataSet, ByVal MyListItem As ListViewItem) As Boolean
        AddOrUpdateMyTable = False
        Try
            ' The item needs at least KeyID + 1 subitems, or the exception makes this return
            ' False.
            Dim sID As String = MyListItem.SubItems(modPrograms.ScheduleList_Enum.KeyID).Text

            For Each mRow As DataRow In MyDataset.Tables(0).Rows
                If mRow(modPrograms.ScheduleList_Enum.KeyID).ToString = sID Then
                    ' "DELETED" in the item's main text removes the matching row instead of
                    ' updating it.
                    If MyListItem.Text = "DELETED" Then
                        mRow.Delete()
                    Else
                        ' Columns are copied by position, so the item needs as many subitems as
                        ' the table has columns.
                        For iItem As Integer = 0 To MyDataset.Tables(0).Columns.Count - 1
                            mRow(iItem) = MyListItem.SubItems(iItem).Text
                        Next
                    End If
                    AddOrUpdateMyTable = True
                    Exit Function
                End If
            Next
            ' No row had this KeyID, so the item is appended as a new row.
            Dim dr As DataRow = MyDataset.Tables(0).NewRow()
            For iItem As Integer = 0 To MyDataset.Tables(0).Columns.Count - 1
                dr(iItem) = MyListItem.SubItems(iItem).Text
            Next
            MyDataset.Tables(0).Rows.Add(dr)

            AddOrUpdateMyTable = True
        Catch ex As Exception
            Debug.Print(ex.Message)
            AddOrUpdateMyTable = False
        End Try
    End Function

    Private Function ReadMyXMLFile(ByRef ds As DataSet) As Boolean
        ReadMyXMLFile = False
        Try

            Dim fi As IO.FileInfo = New IO.FileInfo(msPathOfXMLFile)

            If fi.Exists Then
            Else
                GenerateBlankXML(msPathOfXMLFile)
            End If

            ds.ReadXml(msPathOfXMLFile)

            ' A file that parses but yields no table is replaced by the blank template and read
            ' once more; if that still gives no table, the read fails.
            If ds.Tables.Count = 0 Then
                GenerateBlankXML(msPathOfXMLFile)
                ds.ReadXml(msPathOfXMLFile)
            End If

            ReadMyXMLFile = ds.Tables.Count > 0

        Catch ex As Exception
            Debug.Print(ex.Message)
            ReadMyXMLFile = False
        End Try
    End Function

    Public Sub GenerateBlankXML(ByVal sFile As String)
        Try
            ' Every blank file gets a fresh KeyID so its template row can be matched when edits
            ' are saved.
            Dim kg = New KeyGenerator
            Dim MyXMLContent As String = ""
            'Bulid our record that has blank arguments
            MyXMLContent &= "<?xml version=""1.0"" standalone=""yes""?>" & vbNewLine
            MyXMLContent &= "<Table>" & vbNewLine
            MyXMLContent &= "  <Schedules>" & vbNewLine
            MyXMLContent &= "    <Enabled>Disabled</Enabled>" & vbNewLine
            MyXMLContent &= "    <TaskName>Double-Click Me</TaskName>" & vbNewLine
            MyXMLContent &= "    <ProcessName></ProcessName>" & vbNewLine
            MyXMLContent &= "    <Arguments></Arguments>" & vbNewLine
            MyXMLContent &= "    <NextRun></NextRun>" & vbNewLine
            MyXMLContent &= "    <LastRan></LastRan>" & vbNewLine
            MyXMLContent &= "    <ExePath></ExePath>" & vbNewLine
            MyXMLContent &= "    <Cycle></Cycle>" & vbNewLine
            MyXMLContent &= "    <DateOnly></DateOnly>" & vbNewLine
            MyXMLContent &= "    <TimeOnly></TimeOnly>" & vbNewLine
            'Added in v3
            MyXMLContent &= "    <OnSundays></OnSundays>" & vbNewLine
            MyXMLContent &= "    <OnMondays></OnMondays>" & vbNewLine
            MyXMLContent &= "    <OnTuesdays></OnTuesdays>" & vbNewLine
            MyXMLContent &= "    <OnWednesdays></OnWednesdays>" & vbNewLine
            MyXMLContent &= "    <OnThursdays></OnThursdays>" & vbNewLine
            MyXMLContent &= "    <OnFridays></OnFridays>" & vbNewLine
            MyXMLContent &= "    <OnSaturdays></OnSaturdays>" & vbNewLine
            'Added in v4
            MyXMLContent &= "    <ReturnCode></ReturnCode>" & vbNewLine
            MyXMLContent &= "    <ReturnedText></ReturnedText>" & vbNewLine

            ' Element order here must match ScheduleList_Enum, because rows map to list columns by
            ' position.
            MyXMLContent &= "    <KeyID>" & kg.GenerateKey(20) & "</KeyID>" & vbNewLine
            MyXMLContent &= "    <Status></Status>" & vbNewLine
            MyXMLContent &= "  </Schedules>" & vbNewLine
            MyXMLContent &= "</Table>" & vbNewLine
            'Encode the table in a form most usuable by IO
            Dim iSource As Byte() =
                New System.Text.UTF8Encoding(True).GetBytes(MyXMLContent)
            Dim fi As IO.FileInfo = New IO.FileInfo(sFile)
            Dim fs As IO.FileStream = fi.Create
            'Write it out
            fs.Write(iSource, 0, iSource.Length)
            'Close the file for reading by others
            fs.Close()
            fi = Nothing
            kg = Nothing
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

End Module
