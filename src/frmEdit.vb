''' <summary>
''' Edits one schedule row of a ListView in a modal dialog. LoadTheForm copies the item's subitem
''' text into the controls through PopulateControls, shows the dialog, and writes the controls back
''' through SaveTheForm only if Save passed ValidateControls. Every cycle radio button, date or time
''' picker and day checkbox calls GetNextRunDate, which asks modSchedule.NextRunDate for the next
''' run and shows it in a label that SaveTheForm later copies into the item. mbOkToLook switches
''' that recalculation off while the controls are being filled, and FormOK carries the Save or
''' Cancel result from the button handlers back to LoadTheForm.
''' </summary>
Public Class frmEdit
    ''' <summary>
    ''' Gate read by GetNextRunDate: while False, control change events recalculate nothing. Only
    ''' PopulateControls turns it off.
    ''' </summary>
    Private mbOkToLook As Boolean = True
    ''' <summary>
    ''' Set True only by cmdSave after validation passes. LoadTheForm resets it before ShowDialog
    ''' and reads it afterwards.
    ''' </summary>
    Private FormOK As Boolean = False
    ''' <summary>
    ''' Tracks whether the form is at its wide or narrow width. It starts False, so the first
    ''' cmdShowText click widens the form.
    ''' </summary>
    Private bShowReturnedText As Boolean = False

    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Reads the stored text formats: "Enabled"/"Disabled", cycle letters O/D/W/M, and "True" for
    ''' each day. If the Enabled text matches neither word, both radios end up unchecked, and
    ''' ValidateControls then flags them.
    ''' </summary>
    Private Sub PopulateControls(ByRef lItem As ListViewItem)
        Try
            ' Filling each control raises its change event, and a next-run calculation on
            ' half-filled controls would be wasted.
            mbOkToLook = False
            Me.rbEnabled.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Enabled")
            Me.rbDisabled.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Disabled")
            Me.txtTaskName.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.TaskName).Text
            Me.txtTask.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.ExePath).Text
            Me.txtArguments.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.Arguments).Text
            ' Any other letter leaves the cycle radios as they already were.
            Select Case lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text
                Case "O"
                    Me.rbOnce.Checked = True
                Case "D"
                    Me.rbDaily.Checked = True
                Case "W"
                    Me.rbWeekly.Checked = True
                Case "M"
                    Me.rbMonthly.Checked = True
            End Select
            Select Case lItem.SubItems(modPrograms.ScheduleList_Enum.DateOnly).Text
                Case ""
                    ' DateValue drops the time part, so an empty stored date becomes today at
                    ' midnight.
                    Me.dpDate.Value = DateValue(Now)
                Case Else
                    ' The string is parsed with the current culture. If it fails to parse, control
                    ' jumps to Catch and the time, day and label controls below stay unfilled.
                    Me.dpDate.Value = CType(lItem.SubItems(modPrograms.ScheduleList_Enum.DateOnly).Text, DateTime)
            End Select
            Select Case lItem.SubItems(modPrograms.ScheduleList_Enum.TimeOnly).Text
                Case ""
                    Me.dpTime.Value = Now
                Case Else
                    ' The stored value is only a time of day. A fixed date is put in front so that
                    ' it parses as a full DateTime, for example "14:30:00". Only the time part is
                    ' used later.
                    Me.dpTime.Value = CType("2001/01/01 " & lItem.SubItems(modPrograms.ScheduleList_Enum.TimeOnly).Text, DateTime)
            End Select
            ' Only the exact text "True" checks the box. Any other text, including "true", leaves
            ' it unchecked.
            Me.chkSunday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnSundays).Text = "True")
            Me.chkMonday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnMondays).Text = "True")
            Me.chkTuesday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnTuesdays).Text = "True")
            Me.chkWednesday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnWednesdays).Text = "True")
            Me.chkThursday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnThursdays).Text = "True")
            Me.chkFriday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnFridays).Text = "True")
            Me.chkSaturday.Checked = (lItem.SubItems(modPrograms.ScheduleList_Enum.OnSaturdays).Text = "True")

            ' These four fields are shown but cannot be edited here. SaveTheForm writes back
            ' LastRan and ProcessName but not ReturnedText or KeyID.
            Me.lblLastRunDate.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.LastRan).Text
            Me.txtReturnedText.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.ReturnedText).Text
            Me.lblKeyID.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.KeyID).Text
            Me.lblProcessName.Text = lItem.SubItems(modPrograms.ScheduleList_Enum.ProcessName).Text

        Catch ex As Exception
            ' Errors go only to debug output, and the caller is not told.
            System.Diagnostics.Debug.Print(ex.Message)
        Finally
            ' Must come back on before the call below, or GetNextRunDate does nothing and the
            ' next-run label keeps its old text. In Finally, so a bad stored value gets it too.
            mbOkToLook = True
            Call GetNextRunDate()
        End Try
    End Sub

    ' ******************************************
    ' * Main Form to Item
    ' ******************************************
    Private Sub SaveTheForm(ByRef lItem As ListViewItem)
        ' Mirrors PopulateControls by writing the same text formats, so an item survives a load
        ' and save unchanged. If an exception occurs partway, the item is left partly updated and
        ' only a debug message is printed.
        Try

            If Me.rbEnabled.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Enabled"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.Enabled).Text = "Disabled"
            End If
            lItem.SubItems(modPrograms.ScheduleList_Enum.TaskName).Text = Me.txtTaskName.Text
            lItem.SubItems(modPrograms.ScheduleList_Enum.ExePath).Text = Me.txtTask.Text
            lItem.SubItems(modPrograms.ScheduleList_Enum.Arguments).Text = Me.txtArguments.Text
            lItem.SubItems(modPrograms.ScheduleList_Enum.ProcessName).Text = Me.lblProcessName.Text

            ' The cycle is written only when a radio is checked. If none is checked, the item
            ' keeps its previous cycle letter.
            If Me.rbOnce.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "O"
            End If

            If Me.rbDaily.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "D"
            End If

            If Me.rbWeekly.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "W"
            End If

            If Me.rbMonthly.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.Cycle).Text = "M"
            End If

            ' The picker value goes through a string and DateValue to drop its time, then is
            ' written as yyyy/MM/dd, a format PopulateControls parses back.
            lItem.SubItems(modPrograms.ScheduleList_Enum.DateOnly).Text = Format(DateValue(CType(Me.dpDate.Value, String)), "yyyy/MM/dd")
            ' Keeps only the 24-hour time of day, which drops the fixed date that PopulateControls
            ' added.
            lItem.SubItems(modPrograms.ScheduleList_Enum.TimeOnly).Text = Format(TimeValue(CType(Me.dpTime.Value, String)), "HH:mm:ss")

            ' The days are stored as the strings "True"/"False", the values PopulateControls
            ' compares against.
            If Me.chkSunday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnSundays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnSundays).Text = "False"
            End If

            If Me.chkMonday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnMondays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnMondays).Text = "False"
            End If

            If Me.chkTuesday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnTuesdays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnTuesdays).Text = "False"
            End If

            If Me.chkWednesday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnWednesdays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnWednesdays).Text = "False"
            End If

            If Me.chkThursday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnThursdays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnThursdays).Text = "False"
            End If

            If Me.chkFriday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnFridays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnFridays).Text = "False"
            End If

            If Me.chkSaturday.Checked Then
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnSaturdays).Text = "True"
            Else
                lItem.SubItems(modPrograms.ScheduleList_Enum.OnSaturdays).Text = "False"
            End If

            ' The next run is copied from the label rather than recomputed, so it holds whatever
            ' GetNextRunDate last showed, in yyyy-MM-dd HH:mm:ss form.
            lItem.SubItems(modPrograms.ScheduleList_Enum.NextRun).Text = Me.lblNextRunDate.Text
            lItem.SubItems(modPrograms.ScheduleList_Enum.LastRan).Text = Me.lblLastRunDate.Text

        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks in ShowDialog until the form closes. It returns True and updates lItem only after a
    ''' validated Save. Cancel, the title-bar close button or an exception all return False and
    ''' leave the item as it was.
    ''' </summary>
    Public Function LoadTheForm(ByRef MyCallingForm As Form, ByRef lItem As ListViewItem) As Boolean
        Dim bReturn As Boolean = False
        Try

            Call PopulateControls(lItem)
            ' Reset after populating, so a True left over from an earlier showing of this instance
            ' does not count as a Save.
            FormOK = False
            Me.ShowDialog(MyCallingForm)
            System.Diagnostics.Debug.Print("a")
            If FormOK Then
                bReturn = True
                ' This runs after Close, which is possible because a form shown with ShowDialog is
                ' hidden rather than disposed, so its controls still hold the user's values.
                Call SaveTheForm(lItem)
            End If

        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Checks every rule without stopping at the first failure, so all bad controls turn pink in
    ''' one pass. Controls that pass are reset to the normal color, which clears pink left from an
    ''' earlier try. An exception returns False and blocks the save.
    ''' </summary>
    Private Function ValidateControls() As Boolean
        Dim bReturn As Boolean = False
        Try

            Dim iErrorCount As Integer = 0
            If Me.txtTaskName.Text = "" Then
                iErrorCount += 1
                ChangeContolColor(Me.txtTaskName, False)
            Else
                ChangeContolColor(Me.txtTaskName, True)
            End If

            If Me.txtTask.Text = "" Then
                iErrorCount += 1
                ChangeContolColor(Me.txtTask, False)
            Else
                ChangeContolColor(Me.txtTask, True)
            End If

            ' Both radios are unchecked only when the stored Enabled text matched neither word.
            If Me.rbDisabled.Checked = False And Me.rbEnabled.Checked = False Then
                iErrorCount += 1
                ChangeContolColor(Me.rbDisabled, False)
                ChangeContolColor(Me.rbEnabled, False)
            Else
                ChangeContolColor(Me.rbDisabled, True)
                ChangeContolColor(Me.rbEnabled, True)
            End If

            bReturn = (iErrorCount = 0)

        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' The parameter is typed Object, so BackColor is set through late binding. A control without
    ''' that property raises an error, which is caught here.
    ''' </summary>
    Private Sub ChangeContolColor(ByVal MyControl As Object, ByVal bIsGood As Boolean)
        Try
            If bIsGood Then
                MyControl.BackColor = System.Drawing.SystemColors.Control
            Else
                MyControl.BackColor = System.Drawing.Color.LightPink
            End If

        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The form closes only when validation passes. Otherwise it stays open with the failing fields
    ''' shown in pink.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If ValidateControls() Then
            FormOK = True
            Me.Close()
        End If

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Try
            ' The path is read back from txtTask. The process name becomes the file name with its
            ' extension, for example "app.exe", and is set only when that file exists. Activate
            ' brings this dialog back to the front.
            If modBrowseFile.BrowseMeAFileConfirmed(OpenFileDialog1, txtTask, "*.exe", "") Then
                Dim fInfo As System.IO.FileInfo = New System.IO.FileInfo(txtTask.Text)
                If fInfo.Exists Then
                    lblProcessName.Text = fInfo.Name
                End If
                Me.Activate()
            End If
            System.Diagnostics.Debug.Print("a")

        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Leaves FormOK False, so LoadTheForm skips SaveTheForm.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        FormOK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The day-of-week group is enabled only for Weekly. The checked radio is mapped to a
    ''' modSchedule cycle, and if none is checked, CycleType keeps its default value. The date and
    ''' time go to NextRunDate as yyyy/MM/dd and HH:mm:ss strings together with all seven day flags,
    ''' even when the cycle is not Weekly.
    ''' </summary>
    Private Sub GetNextRunDate()
        If mbOkToLook Then
            Dim CycleType As modSchedule.ScheduleCycle_enum
            Me.GroupBoxSelectDays.Enabled = Me.rbWeekly.Checked
            If Me.rbDaily.Checked Then
                CycleType = modSchedule.ScheduleCycle_enum.Daily
            ElseIf Me.rbMonthly.Checked Then
                CycleType = modSchedule.ScheduleCycle_enum.Monthly
            ElseIf Me.rbOnce.Checked Then
                CycleType = modSchedule.ScheduleCycle_enum.Once
            ElseIf Me.rbWeekly.Checked Then
                CycleType = modSchedule.ScheduleCycle_enum.Weekly
            End If
            Dim tDate As String = Format(Me.dpDate.Value, "yyyy/MM/dd")
            Dim tTime As String = Format(Me.dpTime.Value, "HH:mm:ss")

            Dim dtReturn As DateTime = modSchedule.NextRunDate(CycleType, tDate, tTime, Me.chkSunday.Checked, Me.chkMonday.Checked, Me.chkTuesday.Checked, Me.chkWednesday.Checked, Me.chkThursday.Checked, Me.chkFriday.Checked, Me.chkSaturday.Checked)
            Me.lblNextRunDate.Text = Format(dtReturn, "yyyy-MM-dd HH:mm:ss")
            ' The pink color only warns that the result is already past. It does not stop the
            ' schedule from being saved.
            If dtReturn < Now Then
                Me.lblNextRunDate.BackColor = System.Drawing.Color.LightPink
            Else
                Me.lblNextRunDate.BackColor = System.Drawing.SystemColors.Control
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking the old radio also raises CheckedChanged, so one click runs GetNextRunDate twice.
    ''' The later call sees the final state.
    ''' </summary>
    Private Sub rbOnce_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOnce.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub rbDaily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDaily.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub rbWeekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWeekly.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub rbMonthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMonthly.CheckedChanged
        Call GetNextRunDate()
    End Sub

    ''' <summary>
    ''' Also fires when PopulateControls sets the value, which is one reason the mbOkToLook gate
    ''' exists.
    ''' </summary>
    Private Sub dpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpDate.ValueChanged
        Call GetNextRunDate()
    End Sub

    Private Sub dpTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpTime.ValueChanged
        Call GetNextRunDate()
    End Sub


    ''' <summary>
    ''' The day boxes stay checkable in code when the group is disabled, and their values are still
    ''' passed and saved.
    ''' </summary>
    Private Sub chkSunday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSunday.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub chkMonday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMonday.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub chkTuesday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTuesday.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub chkWednesday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWednesday.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub chkThursday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThursday.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub chkFriday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFriday.CheckedChanged
        Call GetNextRunDate()
    End Sub

    Private Sub chkSaturday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaturday.CheckedChanged
        Call GetNextRunDate()
    End Sub


    ''' <summary>
    ''' Switches between fixed widths of 507 and 1011 pixels. The arrow on the button points in the
    ''' direction the next click will resize.
    ''' </summary>
    Private Sub cmdShowText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowText.Click
        Try
            If bShowReturnedText Then
                cmdShowText.Text = ">>"
                bShowReturnedText = False
                Me.Width = 507
            Else
                cmdShowText.Text = "<<"
                bShowReturnedText = True
                Me.Width = 1011
            End If

        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
    End Sub
End Class
