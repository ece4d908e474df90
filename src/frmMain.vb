''' <summary>
''' Keeps a list of scheduled program runs in ListView1, loads it from XML and saves it back through
''' modXML, and on each Timer1 tick runs the enabled row that is due and shows the next one coming
''' up. Rows are plain ListViewItems whose subitems are read by position through
''' modPrograms.ScheduleList_Enum. SetList's column order, the subitems built in the Add handler and
''' those indexes must therefore stay aligned. Every change made from the menus goes through
''' SaveTheList, which writes the XML, rebuilds the rows from it, re-sorts them by Next Run and
''' switches the timer on. The remaining menu items start, stop, install and remove a Windows
''' service by running external commands, and each tick reports that service's state.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Holds the last sorted column index, which is handed to SortMyListViewFromColumn on each
    ''' header click; it is -1 before any click.
    ''' </summary>
    Private miSortColumn As Integer = -1
    Private miSortColumnContact As Integer = -1
    ''' <summary>
    ''' Gets the same columns as ListView1 at load and is then passed with it to CloneMyListView.
    ''' </summary>
    Private CompareListView As System.Windows.Forms.ListView = New System.Windows.Forms.ListView

#Region "Building The Lists"

    ''' <summary>
    ''' Builds the 21 columns that every row's subitems line up with. Columns of width 0 stay hidden
    ''' but still hold the row's data: the arguments, the schedule date and time, the seven day
    ''' flags, the last result and the KeyID.
    ''' </summary>
    Private Sub SetList(ByVal MyListView As ListView)
        With MyListView
            'setup the row select property of our listview 
            .FullRowSelect = True

            'set the multiselect property so that only one line can be selected at any time 
            .MultiSelect = False

            .View = View.Details

            'clear out the columns leaving us with an empty listview with the above 
            .Columns.Clear()
            ' Column 0 is the item's own Text, so setting an item's Text to "Enabled" or
            ' "Disabled" changes this column.
            .Columns.Add("Enabled", 54, HorizontalAlignment.Center)
            .Columns.Add("Task Name", 150, HorizontalAlignment.Center)
            .Columns.Add("Process", 150, HorizontalAlignment.Center)
            .Columns.Add("Arguments", 0, HorizontalAlignment.Center)


            .Columns.Add("Next Run", 120, HorizontalAlignment.Center)
            .Columns.Add("Last Ran", 120, HorizontalAlignment.Center)
            .Columns.Add("Task", 0, HorizontalAlignment.Center)


            .Columns.Add("Cycle", 50, HorizontalAlignment.Center)

            .Columns.Add("Date", 0, HorizontalAlignment.Center)
            .Columns.Add("Time", 0, HorizontalAlignment.Center)

            ' There is one flag per weekday, Sunday first. A flag counts as on only when its text
            ' is exactly "True". The header letters repeat, so these columns are told apart only
            ' by position.
            .Columns.Add("S", 0, HorizontalAlignment.Center)
            .Columns.Add("M", 0, HorizontalAlignment.Center)
            .Columns.Add("T", 0, HorizontalAlignment.Center)
            .Columns.Add("W", 0, HorizontalAlignment.Center)
            .Columns.Add("T", 0, HorizontalAlignment.Center)
            .Columns.Add("F", 0, HorizontalAlignment.Center)
            .Columns.Add("S", 0, HorizontalAlignment.Center)

            .Columns.Add("ReturnCode", 0, HorizontalAlignment.Center)
            .Columns.Add("ReturnedText", 0, HorizontalAlignment.Left)

            ' KeyID identifies a row across edits and saves. The Delete handler relies on it being
            ' the next-to-last column.
            .Columns.Add("KeyID", 0, HorizontalAlignment.Center)
            .Columns.Add("Status", 100, HorizontalAlignment.Center)

        End With
    End Sub

    Private Sub SetListColors()
        Try
            For Each tLI As ListViewItem In ListView1.Items
                ' With UseItemStyleForSubItems on, the item's ForeColor paints every column, so a
                ' disabled task greys out as a whole row. Only the exact text "Disabled" turns a
                ' row grey; any other value leaves it black.
                tLI.UseItemStyleForSubItems = True
                If tLI.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Disabled" Then
                    tLI.ForeColor = Drawing.Color.Gray
                Else
                    tLI.ForeColor = Drawing.Color.Black
                End If
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally

        End Try
    End Sub
    Private Sub SaveTheList()
        Try
            ' Automatic sorting is turned off before the write. LoadTheList restores the Next Run
            ' order afterwards.
            Me.ListView1.Sorting = SortOrder.None
            modXML.ListviewToXml(Me.ListView1)
            LoadTheList()

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            ' This runs even when the save fails. Every save, including one made after the Stop
            ' menu item turned the timer off, therefore restarts the schedule.
            Me.Timer1.Enabled = True
        End Try
    End Sub

    Private Sub LoadTheList()
        Try
            modXML.XmlToListview(Me.ListView1)
            SetListColors()
            ' Builds a column-click argument for the Next Run column, so the same helper that
            ' serves header clicks also sorts the list after each load.
            Dim tcea As New ColumnClickEventArgs(modPrograms.ScheduleList_Enum.NextRun)
            modControls.SortMyListViewFromColumn(Me.ListView1, tcea, modPrograms.ScheduleList_Enum.NextRun, True)
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Scans every row once per tick and skips rows with a blank Next Run. Among enabled rows whose
    ''' Next Run is after MyNow, the earliest goes to lblNextToRun. The first enabled row whose Next
    ''' Run is at or before MyNow is run instead, and the scan stops there. Example: at 10:00, with
    ''' enabled rows due at 10:05 and 10:30, the label shows the 10:05 row. On the first tick at or
    ''' after 10:05 that row is run.
    ''' </summary>
    Private Sub ShowNextTaskToRun()
        Dim NextDate As Date
        ' Taking the time once keeps every row in this pass measured against the same instant.
        Dim MyNow As Date = Now
        ' Starts far in the future, so the first enabled future row always replaces it. Disabled
        ' rows never move it.
        Dim MyNext As Date = DateAdd(DateInterval.Year, 991, Now)
        Try
            For Each tLI As ListViewItem In ListView1.Items
                If tLI.SubItems(modPrograms.ScheduleList_Enum.NextRun).Text = "" Then
                    'Dont worry about it.
                Else
                    ' Text that CDate cannot parse throws, and that ends the whole pass in the
                    ' Catch.
                    NextDate = CDate(tLI.SubItems(modPrograms.ScheduleList_Enum.NextRun).Text)
                    Dim tEnabled As Boolean = tLI.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Enabled"

                    If NextDate > MyNow Then
                        If NextDate < MyNext And tEnabled Then
                            lblNextToRun.Text = tLI.SubItems(modPrograms.ScheduleList_Enum.TaskName).Text & " @ " & tLI.SubItems(modPrograms.ScheduleList_Enum.NextRun).Text
                            MyNext = NextDate
                        End If
                    Else
                        If NextDate <= MyNow And tLI.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Enabled" Then
                            ' RunMyListItem saves and reloads ListView1 before it returns, so the
                            ' rest of this pass would see stale rows; the next tick goes on.
                            RunMyListItem(tLI)
                            Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

#End Region

#Region "Button, Forms, and Menu Events"

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Timer1.Enabled = False
            ' The timer starts only when the first command-line argument is exactly "/service".
            ' Otherwise it stays off until the Start menu item or a save switches it on.
            If My.Application.CommandLineArgs.Count > 0 Then
                Me.Timer1.Enabled = My.Application.CommandLineArgs(0).ToString() = "/service"
            End If

            ' this line is added to avoid the cross threading error:
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

            ' Both lists need their columns before LoadTheList fills ListView1 and CloneMyListView
            ' receives the pair.
            SetList(Me.ListView1)
            SetList(Me.CompareListView)
            LoadTheList()
            modControls.CloneMyListView(Me.ListView1, CompareListView)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a blank row with one subitem per SetList column, in the same order, and keeps it only
    ''' when frmEdit confirms. The defaults are: enabled, cycle "O", today's date, midnight, all
    ''' seven days on, and "N/A" for the run results and the status.
    ''' </summary>
    Private Sub AddNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewToolStripMenuItem.Click
        'lets start by generating a key:
        Try
            Dim tKey As New modIdGeneration.KeyGenerator
            Dim tLI As New ListViewItem
            tLI.Text = "Enabled"
            tLI.SubItems.Add("")
            tLI.SubItems.Add("")
            tLI.SubItems.Add("")

            tLI.SubItems.Add("N/A")
            tLI.SubItems.Add("N/A")
            tLI.SubItems.Add("")

            ' GetMyNextRunDate reads the cycle letters "D", "M", "O" and "W".
            tLI.SubItems.Add("O")
            tLI.SubItems.Add(Format(Now, "yyyy/MM/dd"))

            'default time of 00:00
            tLI.SubItems.Add("00:00")

            tLI.SubItems.Add("True") 'sun
            tLI.SubItems.Add("True") 'mon
            tLI.SubItems.Add("True") 'tue
            tLI.SubItems.Add("True") 'wed
            tLI.SubItems.Add("True") 'thurs
            tLI.SubItems.Add("True") 'fri 
            tLI.SubItems.Add("True") 'saturday


            'Return Code:
            tLI.SubItems.Add("N/A")

            'Return Text
            tLI.SubItems.Add("N/A")

            'ID gen for list - REQUIRED
            tLI.SubItems.Add(tKey.GenerateKey(20))


            'add the status:
            tLI.SubItems.Add("N/A")


            ' The row is added and saved only when the edit form returns True.
            If frmEdit.LoadTheForm(Me, tLI) Then
                Me.ListView1.Items.Add(tLI)
                SaveTheList()
            Else
                'user cancelled this log.
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Try
            ' SelectedItems(0) throws when no row is selected, and the Catch shows that message in
            ' a box. The list is saved only when frmEdit returns True.
            If frmEdit.LoadTheForm(Me, Me.ListView1.SelectedItems(0)) Then
                SaveTheList()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub EnableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableToolStripMenuItem.Click
        Try
            ' Only column 0 is written here. The grey or black colour follows from the reload
            ' inside SaveTheList.
            Me.ListView1.SelectedItems(0).Text = "Enabled"
            SaveTheList()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DisableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableToolStripMenuItem.Click
        Try
            Me.ListView1.SelectedItems(0).Text = "Disabled"
            SaveTheList()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            ' With SetList's 21 columns, Columns.Count - 3 is 18, so indexes 0 to 18 are
            ' overwritten. Column 0 then reads "DELETED" rather than "Enabled", so
            ' ShowNextTaskToRun will not run this row.
            With Me.ListView1.SelectedItems(0)
                ' Every subitem except the last two, KeyID and Status, is overwritten with "DELETED"
                ' before the save, so the save can still find the row by its KeyID.
                For i As Integer = 0 To ListView1.Columns.Count - 3
                    .SubItems(i).Text = "DELETED"
                Next
                SaveTheList()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateToolStripMenuItem.Click
        'Duplicate this lineItem:
        Try
            ' Clone copies every subitem, including the schedule and the last results. Only KeyID
            ' is replaced, with a new 20-character key, so the two rows no longer share one. With
            ' no selection, the exception goes to Debug.Print.
            Dim tLI As ListViewItem = CType(Me.ListView1.SelectedItems(0).Clone, ListViewItem)
            Dim tKey As New modIdGeneration.KeyGenerator
            tLI.SubItems(modPrograms.ScheduleList_Enum.KeyID).Text = tKey.GenerateKey(20)
            Me.ListView1.Items.Add(tLI)
            SaveTheList()
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Each tick checks the service state, then scans the schedule, then updates the clock. The
    ''' scan may run a task and wait for it, which holds back the clock label until that task ends.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            GetStatusOfService()
            ShowNextTaskToRun()
            Me.lblNow.Text = Format(Now, "yyyy-MM-dd HH:mm:ss")
            Me.lblNow.Invalidate()
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    Private Sub GetStatusOfService()
        Try
            ' Refresh the state of the service.
            Me.ServiceController1.Refresh()

            ' Display the state of the service.
            lblServiceState.Text = "The Service is " & Me.ServiceController1.Status.ToString
            ' Only Stopped and Running get the longer "Installed" wording. Other states keep the
            ' plain text.
            Select Case lblServiceState.Text
                Case "The Service is Stopped"
                    lblServiceState.Text = "The Service is Installed and STOPPED"
                Case "The Service is Running"
                    lblServiceState.Text = "The Service is Installed and RUNNING"
                Case Else
                    lblServiceState.Text = "The Service is " & Me.ServiceController1.Status.ToString
            End Select
        Catch ex As Exception
            ' Any exception from the service controller, such as one raised when the service
            ' cannot be found, is reported here as not installed.
            lblServiceState.Text = "The Service is NOT Installed or Not Functional"
        Finally

        End Try
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' The shared miSortColumn field is handed over on every click. LoadTheList's call passes
        ' Next Run and True instead.
        modControls.SortMyListViewFromColumn(ListView1, e, miSortColumn, False)
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Reuses the Edit handler, which ignores its sender and e, so Nothing is passed for both.
        Me.EditToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs the row's program and arguments through RunMyProccess, with the window shown and
    ''' waiting for exit, going by the argument names the install handler uses for the same
    ''' positions. It then records the finish time, the return code and text, the recomputed Next
    ''' Run and a "Ran on" status, and saves. It returns True only when RunMyProccess reports
    ''' success, but the results are written either way. An exception before SaveTheList leaves
    ''' every change unsaved.
    ''' </summary>
    Private Function RunMyListItem(ByRef lItem As ListViewItem) As Boolean
        RunMyListItem = False
        Dim tReturnResult As String = ""
        Dim tReturnText As String = ""

        ' Read before the run so it can be written back unchanged afterwards.
        Dim tStatus As String = lItem.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text

        Try
            'set the thing to currently running
            lItem.SubItems(modPrograms.ScheduleList_Enum.Status).Text = "Running"

            Dim MyProccessEXE As String = lItem.SubItems(modPrograms.ScheduleList_Enum.ExePath).Text
            Dim MyArgs As String = lItem.SubItems(modPrograms.ScheduleList_Enum.Arguments).Text

            If modWindows.RunMyProccess(MyProccessEXE, MyArgs, True, True, "", tReturnResult, tReturnText) Then
                RunMyListItem = True
            End If


            ' Uses the same format as Next Run and the clock label.
            lItem.SubItems(modPrograms.ScheduleList_Enum.LastRan).Text = Format(Now, "yyyy-MM-dd HH:mm:ss")
            lItem.SubItems(modPrograms.ScheduleList_Enum.ReturnCode).Text = tReturnResult
            lItem.SubItems(modPrograms.ScheduleList_Enum.ReturnedText).Text = tReturnText

            lItem.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = tStatus

            ' If the cycle, date or time cannot be read, or the next date is not after now, this
            ' becomes "", and the row then drops out of timed runs.
            lItem.SubItems(modPrograms.ScheduleList_Enum.NextRun).Text = GetMyNextRunDate(lItem)

            lItem.SubItems(modPrograms.ScheduleList_Enum.Status).Text = "Ran on " & Format(Now, "yyyy-MM-dd HH:mm:ss")

            SaveTheList()

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Finds the first row whose KeyID matches lItem's and puts a clone of lItem in its place, at
    ''' the same index. It returns True even when no row matched, and False only when an exception
    ''' is thrown.
    ''' </summary>
    Private Function UpdateMyListItem(ByVal lItem As ListViewItem) As Boolean
        UpdateMyListItem = False
        Try
            For Each tLI As ListViewItem In ListView1.Items
                If tLI.SubItems(modPrograms.ScheduleList_Enum.KeyID).Text = lItem.SubItems(modPrograms.ScheduleList_Enum.KeyID).Text Then
                    ListView1.Items(tLI.Index) = CType(lItem.Clone, ListViewItem)
                    Exit For
                End If
            Next
            UpdateMyListItem = True
        Catch ex As Exception
            Debug.Print(ex.Message)
            UpdateMyListItem = False
        End Try
    End Function

    ''' <summary>
    ''' Maps the cycle letter to modSchedule.ScheduleCycle_enum and hands NextRunDate the row's
    ''' date, time and seven day flags.
    ''' </summary>
    Private Function GetMyNextRunDate(ByRef lItem As ListViewItem) As String
        GetMyNextRunDate = ""
        ' A letter other than D, M, O or W leaves this at the enum's default value of 0.
        Dim tschedCycle As modSchedule.ScheduleCycle_enum
        Try
            'daily, monthly, once, weekly, 
            'rundate, runtime:
            If lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "D" Then
                tschedCycle = modSchedule.ScheduleCycle_enum.Daily
            ElseIf lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "M" Then
                tschedCycle = modSchedule.ScheduleCycle_enum.Monthly
            ElseIf lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "O" Then
                tschedCycle = modSchedule.ScheduleCycle_enum.Once
            ElseIf lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "W" Then
                tschedCycle = modSchedule.ScheduleCycle_enum.Weekly
            Else

            End If

            ' Both texts are parsed with CDate and turned into fixed strings; for example, a new
            ' row's "00:00" becomes "00:00:00". Text that CDate cannot read throws, and the result
            ' stays "".
            Dim MyD As String = Format(CDate(lItem.SubItems(modPrograms.ScheduleList_Enum.DateOnly).Text), "yyyy/MM/dd")
            Dim MyT As String = Format(CDate(lItem.SubItems(modPrograms.ScheduleList_Enum.TimeOnly).Text), "HH:mm:ss")
            ' Each day flag is on only when its text is exactly "True"; any other text counts as
            ' off.
            Dim tNext As Date = modSchedule.NextRunDate(tschedCycle, _
                                                        MyD, MyT, _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnSundays).Text = "True", _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnMondays).Text = "True", _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnTuesdays).Text = "True", _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnWednesdays).Text = "True", _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnThursdays).Text = "True", _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnFridays).Text = "True", _
                                                        lItem.SubItems(modPrograms.ScheduleList_Enum.OnSaturdays).Text = "True")


            ' Same format as Next Run, so ShowNextTaskToRun can parse it back with CDate. A date
            ' that is not after now, such as a past Once date, stays "" so the row is not run again.
            If tNext > Now Then GetMyNextRunDate = Format(tNext, "yyyy-MM-dd HH:mm:ss")

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally

        End Try
    End Function

    Private Sub ExecuteNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteNowToolStripMenuItem.Click
        Try
            ' Runs the selected row at once, whatever its Enabled text or Next Run. Its Next Run
            ' is then recomputed just as after a timed run.
            RunMyListItem(Me.ListView1.SelectedItems(0))
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub RunMyThread()
        Try

            ' Runs the selected row the same way as Execute Now. With no selection, the exception
            ' goes to Debug.Print.
            RunMyListItem(Me.ListView1.SelectedItems(0))
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Stop
    End Sub
#End Region


    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        ' Only the schedule timer starts; the service is left as it is.
        Me.Timer1.Enabled = True

    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        ' SaveTheList's Finally turns the timer back on at the next save.
        Me.Timer1.Enabled = False
        Me.lblNow.Text = "Timer Disabled"
    End Sub

    Private Sub StartServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartServiceToolStripMenuItem.Click
        Try

            ' With Wait set to True, Shell blocks the form until net start finishes. Only a
            ' failure to launch the command reaches the Catch.
            Shell("net start QuateTorService", AppWinStyle.NormalFocus, True)

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub StopServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopServiceToolStripMenuItem.Click
        Try

            Shell("net stop QuateTorService", AppWinStyle.NormalFocus, True)

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub RestartServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartServiceToolStripMenuItem.Click
        Try
            ' Stops the service, pauses through modWindows.Wait, then starts it again. Each call
            ' blocks until its net command ends.
            Me.StopServiceToolStripMenuItem_Click(Nothing, Nothing)
            modWindows.Wait(1)
            Me.StartServiceToolStripMenuItem_Click(Nothing, Nothing)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub InstallServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallServiceToolStripMenuItem.Click
        Try
            Dim ProccessPath As String = "C:\Zaldatia\QuateTor\installutil.exe"
            Dim ProccessArguments As String = "C:\Zaldatia\QuateTor\QuateTorService.exe"
            Dim ShowWindow As Boolean = True
            Dim WaitForExit As Boolean = True
            Dim WorkingDirectory As String = "C:\Zaldatia\QuateTor"
            Dim ReturnResult As String = ""
            Dim ReturnText As String = ""
            ' Runs installutil on the service executable with its window shown, waits for it to
            ' exit, and uses the program folder as the working directory.
            modWindows.RunMyProccess(ProccessPath, ProccessArguments, ShowWindow, WaitForExit, WorkingDirectory, ReturnResult, ReturnText)
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub UninstallServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UninstallServiceToolStripMenuItem.Click
        Try
            ' installutil with /u removes the service registration. Like the net commands, it is
            ' run through Shell and waited on.
            Shell("C:\Zaldatia\QuateTor\installutil /u C:\Zaldatia\QuateTor\QuateTorService.exe", AppWinStyle.NormalFocus, True)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
End Class
