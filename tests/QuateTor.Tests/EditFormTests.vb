Imports System.Drawing
Imports System.IO

''' <summary>
''' Checks frmEdit by opening it from the Edit menu of a main form that holds one selected task.
''' EditFirstTask runs each test's action once the dialog's modal loop is running, then clicks
''' Cancel and closes the main form. The values the action records are asserted only after the
''' dialog has closed.
''' </summary>
Public Class EditFormTests
    ''' <summary>
    ''' The handler is armed before the menu click because that click stays blocked inside the
    ''' dialog's modal loop until the dialog closes; Cancel ends that loop.
    ''' </summary>
    Private Shared Sub EditFirstTask(act As Action(Of frmEdit))
        Dim f = OpenMainWithOneTaskSelected()
        WhenShown(Of frmEdit)(Sub(d)
                                  act(d)
                                  d.cmdCancel.PerformClick()
                              End Sub)
        f.EditToolStripMenuItem.PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub NextRunPreviewFollowsTheCycle()
        Dim runAt = Now.AddHours(-1)
        Dim preview As New List(Of String), once As Color, daysEnabled As New List(Of Boolean)
        Dim weekday = Today.AddDays(3)
        EditFirstTask(Sub(d)
                          ' This start date is in the past, so Once keeps it and is expected to
                          ' turn the label pink, while Monthly steps forward from it.
                          d.dpDate.Value = #1/15/2020#
                          ' Only the time of day is expected to count; the date part is ignored.
                          d.dpTime.Value = New Date(2001, 1, 1).Add(runAt.TimeOfDay)
                          d.rbOnce.Checked = True
                          preview.Add(d.lblNextRunDate.Text)
                          once = d.lblNextRunDate.BackColor
                          daysEnabled.Add(d.GroupBoxSelectDays.Enabled)
                          d.rbDaily.Checked = True
                          preview.Add(d.lblNextRunDate.Text)
                          ' Only the checkbox for the day three days ahead is ticked, so the
                          ' weekly preview is expected on that day.
                          For Each c As CheckBox In d.GroupBoxSelectDays.Controls.OfType(Of CheckBox)
                              c.Checked = (c.Name = "chk" & weekday.DayOfWeek.ToString())
                          Next
                          d.rbWeekly.Checked = True
                          preview.Add(d.lblNextRunDate.Text)
                          daysEnabled.Add(d.GroupBoxSelectDays.Enabled)
                          d.rbMonthly.Checked = True
                          preview.Add(d.lblNextRunDate.Text)
                      End Sub)
        Dim time = runAt.TimeOfDay
        time = New TimeSpan(time.Hours, time.Minutes, time.Seconds)
        Dim daily = Today.Add(time)
        If daily <= Now Then daily = daily.AddDays(1)
        Dim monthly = #1/15/2020#.Add(time)
        ' Adds one month at a time to 15 January 2020 at the run time, stopping at the first value
        ' after now.
        While monthly <= Now
            monthly = monthly.AddMonths(1)
        End While
        Dim expected = {#1/15/2020#.Add(time), daily, weekday.Add(time), monthly}
        Assert.Equal(expected.Select(Function(x) Format(x, "yyyy-MM-dd HH:mm:ss")), preview)
        Assert.Equal(Color.LightPink, once)
        Assert.Equal({False, True}, daysEnabled)
    End Sub

    <Fact>
    Public Sub ShowTextWidensAndNarrowsTheDialog()
        Dim widths As New List(Of Integer)
        EditFirstTask(Sub(d)
                          d.cmdShowText.PerformClick()
                          widths.Add(d.Width)
                          d.cmdShowText.PerformClick()
                          widths.Add(d.Width)
                      End Sub)
        Assert.Equal({1011, 507}, widths)
    End Sub

    <Fact>
    Public Sub BrowseSetsTheTaskAndProcessName()
        Dim chosen = Path.Combine(Path.GetTempPath(), "chosen.exe")
        File.WriteAllText(chosen, "")
        Dim task = "", process = ""
        EditFirstTask(Sub(d)
                          WhenShown(Of Form)(Sub(dlg)
                                                 dlg.ActiveControl.Text = chosen
                                                 dlg.AcceptButton.PerformClick()
                                             End Sub)
                          ' The chooser is armed just before this click; any earlier, and the
                          ' still-visible frmEdit would match Form itself.
                          d.cmdBrowse.PerformClick()
                          task = d.txtTask.Text
                          process = d.lblProcessName.Text
                      End Sub)
        Assert.Equal(chosen, task)
        Assert.Equal("chosen.exe", process)
    End Sub
End Class
