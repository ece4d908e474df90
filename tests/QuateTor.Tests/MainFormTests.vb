Imports System.Drawing
Imports System.IO
Imports System.Reflection

''' <summary>
''' Writes Schedules.xml through Helpers, opens frmMain, drives its menu items and timer ticks, and
''' checks both the ListView and the file as read back. Modal dialogs are answered by WhenShown
''' handlers, which are armed before the click that blocks. All tests share one XML path and one
''' temp state file, so each test first writes or deletes what it needs.
''' </summary>
Public Class MainFormTests
    <Fact>
    Public Sub StartWritesTheBlankTemplateAndListsIt()
        ' Without a file, the form is expected to write a template holding one disabled
        ' "Double-Click Me" row.
        File.Delete(XmlPath)
        Dim f = OpenMain()
        Assert.True(File.Exists(XmlPath))
        Assert.Equal(21, f.ListView1.Columns.Count)
        Assert.Equal({"Disabled"}, Column(f, ScheduleList_Enum.Enabled))
        Assert.Equal({"Double-Click Me"}, Column(f, ScheduleList_Enum.TaskName))
        f.Close()
    End Sub

    <Fact>
    Public Sub ServiceMenuStartsAndStopsTheServiceShownInTheStatusBar()
        ' ServiceController.Status reads ServiceName.state from the temp folder and throws when
        ' the file is missing, so deleting it makes the service count as not installed.
        Dim state = Path.Combine(Path.GetTempPath(), "QuateTorService.state")
        File.Delete(state)
        Dim f = OpenMain()
        Tick(f)
        Assert.Equal("The Service is NOT Installed or Not Functional", f.lblServiceState.Text)
        f.StartServiceToolStripMenuItem.PerformClick()
        Tick(f)
        Assert.Equal("The Service is Installed and RUNNING", f.lblServiceState.Text)
        f.StopServiceToolStripMenuItem.PerformClick()
        Tick(f)
        Assert.Equal("The Service is Installed and STOPPED", f.lblServiceState.Text)
        f.Close()
        ' Deleted again so that later tests start with the service not installed.
        File.Delete(state)
    End Sub

    <Fact>
    Public Sub AddNewListsTheTaskOnSaveAndNothingOnCancel()
        WriteTasks(Task("K1", "A"))
        Dim f = OpenMain()
        WhenShown(Of frmEdit)(Sub(d)
                                  d.txtTaskName.Text = "New task"
                                  d.txtTask.Text = "/bin/true"
                                  d.cmdSave.PerformClick()
                              End Sub)
        f.AddNewToolStripMenuItem.PerformClick()
        Dim added = f.ListView1.Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(ScheduleList_Enum.TaskName).Text = "New task")
        Assert.Equal("/bin/true", added.SubItems(ScheduleList_Enum.ExePath).Text)
        ' A new task is expected to get a generated key 20 characters long.
        Assert.Equal(20, added.SubItems(ScheduleList_Enum.KeyID).Text.Length)
        Assert.Equal({"A", "New task"}, SavedTasks().Select(Function(r) r(ScheduleList_Enum.TaskName)).OrderBy(Function(n) n))
        ' Cancel must add nothing, so the count stays at the two rows from the first part.
        WhenShown(Of frmEdit)(Sub(d) d.cmdCancel.PerformClick())
        f.AddNewToolStripMenuItem.PerformClick()
        Assert.Equal(2, f.ListView1.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub EditSavesTheNameAndAnEmptyNameKeepsTheDialogOpen()
        Dim f = OpenMainWithOneTaskSelected()
        Dim stillOpen As Boolean, boxColor As Color
        WhenShown(Of frmEdit)(Sub(d)
                                  ' An empty name must keep the dialog open with a pink box;
                                  ' Cancel is still needed to end the modal loop.
                                  d.txtTaskName.Text = ""
                                  d.cmdSave.PerformClick()
                                  stillOpen = d.Visible
                                  boxColor = d.txtTaskName.BackColor
                                  d.cmdCancel.PerformClick()
                              End Sub)
        f.EditToolStripMenuItem.PerformClick()
        Assert.True(stillOpen)
        Assert.Equal(Color.LightPink, boxColor)
        Assert.Equal("A", SavedTasks()(0)(ScheduleList_Enum.TaskName))
        f.ListView1.Items(0).Selected = True
        WhenShown(Of frmEdit)(Sub(d)
                                  d.txtTaskName.Text = "Renamed"
                                  d.cmdSave.PerformClick()
                              End Sub)
        f.EditToolStripMenuItem.PerformClick()
        Assert.Equal("Renamed", SavedTasks()(0)(ScheduleList_Enum.TaskName))
        f.ListView1.Items(0).Selected = True
        WhenShown(Of frmEdit)(Sub(d)
                                  d.txtTaskName.Text = "Closed"
                                  ' Closing without Save must discard the typed name, so the file
                                  ' keeps "Renamed".
                                  d.Close()
                              End Sub)
        f.EditToolStripMenuItem.PerformClick()
        Assert.Equal("Renamed", SavedTasks()(0)(ScheduleList_Enum.TaskName))
        f.Close()
    End Sub

    <Fact>
    Public Sub DuplicateAppendsACopyWithANewKey()
        Dim f = OpenMainWithOneTaskSelected()
        f.DuplicateToolStripMenuItem.PerformClick()
        Dim rows = SavedTasks()
        Assert.Equal({"A", "A"}, rows.Select(Function(r) r(ScheduleList_Enum.TaskName)))
        Assert.Equal("K1", rows(0)(ScheduleList_Enum.KeyID))
        Assert.Equal(20, rows(1)(ScheduleList_Enum.KeyID).Length)
        Assert.NotEqual("K1", rows(1)(ScheduleList_Enum.KeyID))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesOnlyTheSelectedTask()
        WriteTasks(Task("K1", "A"), Task("K2", "B"))
        Dim f = OpenMain()
        f.ListView1.Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(ScheduleList_Enum.TaskName).Text = "A").Selected = True
        f.DeleteToolStripMenuItem.PerformClick()
        Assert.Equal({"K2"}, SavedTasks().Select(Function(r) r(ScheduleList_Enum.KeyID)))
        Assert.Equal({"B"}, Column(f, ScheduleList_Enum.TaskName))
        f.Close()
    End Sub

    <Fact>
    Public Sub ExecuteNowRunsTheProgramAndStoresItsResult()
        Dim f = OpenMainWithOneTaskSelected()
        f.ExecuteNowToolStripMenuItem.PerformClick()
        Dim row = SavedTasks()(0)
        Assert.Equal("0", row(ScheduleList_Enum.ReturnCode))
        Assert.Equal("hello world", row(ScheduleList_Enum.ReturnedText).Trim())
        Assert.Equal(Format(Now, "yyyy-MM-dd"), Left(row(ScheduleList_Enum.LastRan), 10))
        Assert.StartsWith("Ran on " & Format(Now, "yyyy-MM-dd"), row(ScheduleList_Enum.Status))
        f.Close()
        ' The output of seq 30000 is large; the check on its last two lines shows it is read to
        ' the end, and timeout caps the run at five seconds.
        Dim big = Task("K1", "Big")
        big(ScheduleList_Enum.ExePath) = "/usr/bin/timeout"
        big(ScheduleList_Enum.Arguments) = "5 seq 30000"
        WriteTasks(big)
        f = OpenMain()
        f.ListView1.Items(0).Selected = True
        f.ExecuteNowToolStripMenuItem.PerformClick()
        row = SavedTasks()(0)
        Assert.Equal("0", row(ScheduleList_Enum.ReturnCode))
        Assert.EndsWith("29999" & vbLf & "30000", row(ScheduleList_Enum.ReturnedText).Trim())
        f.Close()
    End Sub

    <Fact>
    Public Sub EnableAndDisableAreSavedAndADisabledRowIsGrey()
        Dim f = OpenMainWithOneTaskSelected()
        f.DisableToolStripMenuItem.PerformClick()
        Assert.Equal("Disabled", SavedTasks()(0)(ScheduleList_Enum.Enabled))
        Assert.Equal(Color.Gray, f.ListView1.Items(0).ForeColor)
        f.ListView1.Items(0).Selected = True
        f.EnableToolStripMenuItem.PerformClick()
        Assert.Equal("Enabled", SavedTasks()(0)(ScheduleList_Enum.Enabled))
        Assert.Equal(Color.Black, f.ListView1.Items(0).ForeColor)
        f.Close()
    End Sub

    <Fact>
    Public Sub TimerRunsDueTasksShowsTheNextAndStops()
        Dim runAt = Now.AddHours(-2)
        Dim due = Task("K1", "Due", nextRun:="2020-01-01 00:00:00")
        due(ScheduleList_Enum.TimeOnly) = Format(runAt, "HH:mm:ss")
        ' A past one-time task must run once and have its next run cleared.
        Dim once = Task("K4", "Once", nextRun:="2019-01-01 00:00:00")
        once(ScheduleList_Enum.Cycle) = "O"
        WriteTasks(due, Task("K2", "Later"), Task("K3", "Off", "Disabled", Format(Now.AddHours(1), "yyyy-MM-dd HH:mm:ss")), once)
        Dim f = OpenMain()
        Tick(f)
        Dim ranOnce = SavedTasks().Single(Function(r) r(ScheduleList_Enum.KeyID) = "K4")
        Assert.NotEqual("", ranOnce(ScheduleList_Enum.LastRan))
        Assert.Equal("", ranOnce(ScheduleList_Enum.NextRun))
        ' Waiting over a second means a second run would write a different LastRan, so an
        ' unchanged value proves Once did not run again.
        Threading.Thread.Sleep(1100)
        Tick(f)
        Assert.Equal(ranOnce(ScheduleList_Enum.LastRan), SavedTasks().Single(Function(r) r(ScheduleList_Enum.KeyID) = "K4")(ScheduleList_Enum.LastRan))
        Dim row = SavedTasks().Single(Function(r) r(ScheduleList_Enum.KeyID) = "K1")
        Assert.Equal("0", row(ScheduleList_Enum.ReturnCode))
        Dim nextRun = Format(Today.AddDays(If(runAt.Date < Today, 0, 1)).Add(runAt.TimeOfDay), "yyyy-MM-dd HH:mm:ss")
        Assert.Equal(nextRun, row(ScheduleList_Enum.NextRun))
        Tick(f)
        Assert.Equal("Due @ " & nextRun, f.lblNextToRun.Text)
        f.StopToolStripMenuItem.PerformClick()
        Assert.False(f.Timer1.Enabled)
        Assert.Equal("Timer Disabled", f.lblNow.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAndASecondClickReverses()
        WriteTasks(Task("K1", "b"), Task("K2", "c"), Task("K3", "a"))
        Dim f = OpenMain()
        ' The protected OnColumnClick is invoked through reflection to raise the event the way a
        ' header click would.
        Dim click = Sub() GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView1, {New ColumnClickEventArgs(ScheduleList_Enum.TaskName)})
        click()
        Assert.Equal({"a", "b", "c"}, Column(f, ScheduleList_Enum.TaskName))
        click()
        Assert.Equal({"c", "b", "a"}, Column(f, ScheduleList_Enum.TaskName))
        f.Close()
    End Sub

    <Fact>
    Public Sub RowsAreMatchedByKeyAndAnEmptyFileGetsTheTemplate()
        ' A's later next run puts it second in the list while it stays first in the file;
        ' disabling list row 1 must change file row 0, so rows are matched by key.
        WriteTasks(Task("K1", "A", nextRun:="2099-01-02 00:00:00"), Task("K2", "B"))
        Dim f = OpenMain()
        Assert.Equal({"B", "A"}, Column(f, ScheduleList_Enum.TaskName))
        f.ListView1.Items(1).Selected = True
        f.DisableToolStripMenuItem.PerformClick()
        Assert.Equal({"Disabled", "Enabled"}, SavedTasks().Select(Function(r) r(ScheduleList_Enum.Enabled)))
        f.Close()
        File.WriteAllText(XmlPath, "<Table />")
        f = OpenMain()
        Assert.Equal({"Double-Click Me"}, Column(f, ScheduleList_Enum.TaskName))
        f.Close()
        File.WriteAllText(XmlPath, "<Table />")
        ' With the file open for reading only, no template can be written and the list stays
        ' empty.
        Using New FileStream(XmlPath, FileMode.Open, FileAccess.Read, FileShare.Read)
            f = OpenMain()
        End Using
        Assert.Empty(f.ListView1.Items)
        f.Close()
    End Sub

    <Fact>
    Public Sub ListChangeIsSeenWhenRowsAreRemovedFromTheEnd()
        Dim current As New ListView, snapshot As New ListView
        current.Items.Add("A")
        current.Items.Add("B")
        modControls.CloneMyListView(current, snapshot)
        current.Items.RemoveAt(1)
        Assert.True(modControls.MyListviewChanged(current, snapshot))
        ' False on the repeat call shows that the first call brought the snapshot up to date.
        Assert.False(modControls.MyListviewChanged(current, snapshot))
    End Sub
End Class
