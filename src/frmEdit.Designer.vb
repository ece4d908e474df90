<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEdit))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTaskName = New System.Windows.Forms.TextBox
        Me.txtTask = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.txtArguments = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupRepetition = New System.Windows.Forms.GroupBox
        Me.rbMonthly = New System.Windows.Forms.RadioButton
        Me.rbWeekly = New System.Windows.Forms.RadioButton
        Me.rbDaily = New System.Windows.Forms.RadioButton
        Me.rbOnce = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbDisabled = New System.Windows.Forms.RadioButton
        Me.rbEnabled = New System.Windows.Forms.RadioButton
        Me.lblProcessName = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dpDate = New System.Windows.Forms.DateTimePicker
        Me.dpTime = New System.Windows.Forms.DateTimePicker
        Me.chkSunday = New System.Windows.Forms.CheckBox
        Me.chkMonday = New System.Windows.Forms.CheckBox
        Me.chkTuesday = New System.Windows.Forms.CheckBox
        Me.chkWednesday = New System.Windows.Forms.CheckBox
        Me.chkThursday = New System.Windows.Forms.CheckBox
        Me.chkFriday = New System.Windows.Forms.CheckBox
        Me.chkSaturday = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdShowText = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBoxSelectDays = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblLastRunDate = New System.Windows.Forms.Label
        Me.lblNextRunDate = New System.Windows.Forms.Label
        Me.txtReturnedText = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblKeyID = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupRepetition.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxSelectDays.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Task Name"
        '
        'txtTaskName
        '
        Me.txtTaskName.Location = New System.Drawing.Point(99, 61)
        Me.txtTaskName.Name = "txtTaskName"
        Me.txtTaskName.Size = New System.Drawing.Size(294, 20)
        Me.txtTaskName.TabIndex = 1
        '
        'txtTask
        '
        Me.txtTask.Location = New System.Drawing.Point(99, 87)
        Me.txtTask.Name = "txtTask"
        Me.txtTask.Size = New System.Drawing.Size(294, 20)
        Me.txtTask.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Task"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(399, 87)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 20)
        Me.cmdBrowse.TabIndex = 4
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'txtArguments
        '
        Me.txtArguments.Location = New System.Drawing.Point(99, 113)
        Me.txtArguments.Name = "txtArguments"
        Me.txtArguments.Size = New System.Drawing.Size(375, 20)
        Me.txtArguments.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Arguments"
        '
        'GroupRepetition
        '
        Me.GroupRepetition.Controls.Add(Me.rbMonthly)
        Me.GroupRepetition.Controls.Add(Me.rbWeekly)
        Me.GroupRepetition.Controls.Add(Me.rbDaily)
        Me.GroupRepetition.Controls.Add(Me.rbOnce)
        Me.GroupRepetition.Location = New System.Drawing.Point(99, 158)
        Me.GroupRepetition.Name = "GroupRepetition"
        Me.GroupRepetition.Size = New System.Drawing.Size(375, 53)
        Me.GroupRepetition.TabIndex = 7
        Me.GroupRepetition.TabStop = False
        Me.GroupRepetition.Text = "Repitition"
        '
        'rbMonthly
        '
        Me.rbMonthly.AutoSize = True
        Me.rbMonthly.Location = New System.Drawing.Point(277, 19)
        Me.rbMonthly.Name = "rbMonthly"
        Me.rbMonthly.Size = New System.Drawing.Size(62, 17)
        Me.rbMonthly.TabIndex = 3
        Me.rbMonthly.Text = "Monthly"
        Me.rbMonthly.UseVisualStyleBackColor = True
        '
        'rbWeekly
        '
        Me.rbWeekly.AutoSize = True
        Me.rbWeekly.Location = New System.Drawing.Point(182, 19)
        Me.rbWeekly.Name = "rbWeekly"
        Me.rbWeekly.Size = New System.Drawing.Size(61, 17)
        Me.rbWeekly.TabIndex = 2
        Me.rbWeekly.Text = "Weekly"
        Me.rbWeekly.UseVisualStyleBackColor = True
        '
        'rbDaily
        '
        Me.rbDaily.AutoSize = True
        Me.rbDaily.Checked = True
        Me.rbDaily.Location = New System.Drawing.Point(103, 19)
        Me.rbDaily.Name = "rbDaily"
        Me.rbDaily.Size = New System.Drawing.Size(48, 17)
        Me.rbDaily.TabIndex = 1
        Me.rbDaily.TabStop = True
        Me.rbDaily.Text = "Daily"
        Me.rbDaily.UseVisualStyleBackColor = True
        '
        'rbOnce
        '
        Me.rbOnce.AutoSize = True
        Me.rbOnce.Location = New System.Drawing.Point(22, 19)
        Me.rbOnce.Name = "rbOnce"
        Me.rbOnce.Size = New System.Drawing.Size(51, 17)
        Me.rbOnce.TabIndex = 0
        Me.rbOnce.Text = "Once"
        Me.rbOnce.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(202, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Time (24H)"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(376, 412)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(282, 412)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbDisabled)
        Me.GroupBox1.Controls.Add(Me.rbEnabled)
        Me.GroupBox1.Location = New System.Drawing.Point(99, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(294, 43)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'rbDisabled
        '
        Me.rbDisabled.AutoSize = True
        Me.rbDisabled.Location = New System.Drawing.Point(103, 15)
        Me.rbDisabled.Name = "rbDisabled"
        Me.rbDisabled.Size = New System.Drawing.Size(66, 17)
        Me.rbDisabled.TabIndex = 1
        Me.rbDisabled.TabStop = True
        Me.rbDisabled.Text = "Disabled"
        Me.rbDisabled.UseVisualStyleBackColor = True
        '
        'rbEnabled
        '
        Me.rbEnabled.AutoSize = True
        Me.rbEnabled.Location = New System.Drawing.Point(12, 15)
        Me.rbEnabled.Name = "rbEnabled"
        Me.rbEnabled.Size = New System.Drawing.Size(64, 17)
        Me.rbEnabled.TabIndex = 0
        Me.rbEnabled.TabStop = True
        Me.rbEnabled.Text = "Enabled"
        Me.rbEnabled.UseVisualStyleBackColor = True
        '
        'lblProcessName
        '
        Me.lblProcessName.AutoSize = True
        Me.lblProcessName.Location = New System.Drawing.Point(199, 369)
        Me.lblProcessName.Name = "lblProcessName"
        Me.lblProcessName.Size = New System.Drawing.Size(76, 13)
        Me.lblProcessName.TabIndex = 15
        Me.lblProcessName.Text = "Process Name"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Enabled"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Schedule"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Starting Date"
        '
        'dpDate
        '
        Me.dpDate.CustomFormat = "yyyy-MM-dd"
        Me.dpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDate.Location = New System.Drawing.Point(95, 19)
        Me.dpDate.Name = "dpDate"
        Me.dpDate.Size = New System.Drawing.Size(94, 20)
        Me.dpDate.TabIndex = 18
        '
        'dpTime
        '
        Me.dpTime.CustomFormat = "HH:mm:ss"
        Me.dpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpTime.Location = New System.Drawing.Point(277, 19)
        Me.dpTime.MinDate = New Date(2001, 1, 1, 0, 0, 0, 0)
        Me.dpTime.Name = "dpTime"
        Me.dpTime.ShowUpDown = True
        Me.dpTime.Size = New System.Drawing.Size(74, 20)
        Me.dpTime.TabIndex = 19
        '
        'chkSunday
        '
        Me.chkSunday.AutoSize = True
        Me.chkSunday.Location = New System.Drawing.Point(95, 19)
        Me.chkSunday.Name = "chkSunday"
        Me.chkSunday.Size = New System.Drawing.Size(33, 17)
        Me.chkSunday.TabIndex = 20
        Me.chkSunday.Text = "S"
        Me.ToolTip1.SetToolTip(Me.chkSunday, "Sunday")
        Me.chkSunday.UseVisualStyleBackColor = True
        '
        'chkMonday
        '
        Me.chkMonday.AutoSize = True
        Me.chkMonday.Location = New System.Drawing.Point(134, 19)
        Me.chkMonday.Name = "chkMonday"
        Me.chkMonday.Size = New System.Drawing.Size(35, 17)
        Me.chkMonday.TabIndex = 21
        Me.chkMonday.Text = "M"
        Me.ToolTip1.SetToolTip(Me.chkMonday, "Monday")
        Me.chkMonday.UseVisualStyleBackColor = True
        '
        'chkTuesday
        '
        Me.chkTuesday.AutoSize = True
        Me.chkTuesday.Location = New System.Drawing.Point(173, 19)
        Me.chkTuesday.Name = "chkTuesday"
        Me.chkTuesday.Size = New System.Drawing.Size(33, 17)
        Me.chkTuesday.TabIndex = 22
        Me.chkTuesday.Text = "T"
        Me.ToolTip1.SetToolTip(Me.chkTuesday, "Tuesday")
        Me.chkTuesday.UseVisualStyleBackColor = True
        '
        'chkWednesday
        '
        Me.chkWednesday.AutoSize = True
        Me.chkWednesday.Location = New System.Drawing.Point(212, 19)
        Me.chkWednesday.Name = "chkWednesday"
        Me.chkWednesday.Size = New System.Drawing.Size(37, 17)
        Me.chkWednesday.TabIndex = 23
        Me.chkWednesday.Text = "W"
        Me.ToolTip1.SetToolTip(Me.chkWednesday, "Wednesday")
        Me.chkWednesday.UseVisualStyleBackColor = True
        '
        'chkThursday
        '
        Me.chkThursday.AutoSize = True
        Me.chkThursday.Location = New System.Drawing.Point(251, 19)
        Me.chkThursday.Name = "chkThursday"
        Me.chkThursday.Size = New System.Drawing.Size(33, 17)
        Me.chkThursday.TabIndex = 24
        Me.chkThursday.Text = "T"
        Me.ToolTip1.SetToolTip(Me.chkThursday, "Thursday")
        Me.chkThursday.UseVisualStyleBackColor = True
        '
        'chkFriday
        '
        Me.chkFriday.AutoSize = True
        Me.chkFriday.Location = New System.Drawing.Point(290, 18)
        Me.chkFriday.Name = "chkFriday"
        Me.chkFriday.Size = New System.Drawing.Size(32, 17)
        Me.chkFriday.TabIndex = 25
        Me.chkFriday.Text = "F"
        Me.ToolTip1.SetToolTip(Me.chkFriday, "Friday")
        Me.chkFriday.UseVisualStyleBackColor = True
        '
        'chkSaturday
        '
        Me.chkSaturday.AutoSize = True
        Me.chkSaturday.Location = New System.Drawing.Point(329, 18)
        Me.chkSaturday.Name = "chkSaturday"
        Me.chkSaturday.Size = New System.Drawing.Size(33, 17)
        Me.chkSaturday.TabIndex = 26
        Me.chkSaturday.Text = "S"
        Me.ToolTip1.SetToolTip(Me.chkSaturday, "Saturday")
        Me.chkSaturday.UseVisualStyleBackColor = True
        '
        'cmdShowText
        '
        Me.cmdShowText.Location = New System.Drawing.Point(456, 24)
        Me.cmdShowText.Name = "cmdShowText"
        Me.cmdShowText.Size = New System.Drawing.Size(33, 23)
        Me.cmdShowText.TabIndex = 36
        Me.cmdShowText.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.cmdShowText, "Show Returned Text")
        Me.cmdShowText.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Select Days"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dpTime)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.dpDate)
        Me.GroupBox2.Location = New System.Drawing.Point(99, 217)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(373, 51)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        '
        'GroupBoxSelectDays
        '
        Me.GroupBoxSelectDays.Controls.Add(Me.Label5)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkSunday)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkMonday)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkSaturday)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkTuesday)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkFriday)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkWednesday)
        Me.GroupBoxSelectDays.Controls.Add(Me.chkThursday)
        Me.GroupBoxSelectDays.Location = New System.Drawing.Point(99, 274)
        Me.GroupBoxSelectDays.Name = "GroupBoxSelectDays"
        Me.GroupBoxSelectDays.Size = New System.Drawing.Size(375, 45)
        Me.GroupBoxSelectDays.TabIndex = 29
        Me.GroupBoxSelectDays.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(113, 334)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Next Run Date:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(113, 352)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Last Run Date:"
        '
        'lblLastRunDate
        '
        Me.lblLastRunDate.AutoSize = True
        Me.lblLastRunDate.Location = New System.Drawing.Point(199, 352)
        Me.lblLastRunDate.Name = "lblLastRunDate"
        Me.lblLastRunDate.Size = New System.Drawing.Size(27, 13)
        Me.lblLastRunDate.TabIndex = 33
        Me.lblLastRunDate.Text = "N/A"
        '
        'lblNextRunDate
        '
        Me.lblNextRunDate.AutoSize = True
        Me.lblNextRunDate.Location = New System.Drawing.Point(199, 334)
        Me.lblNextRunDate.Name = "lblNextRunDate"
        Me.lblNextRunDate.Size = New System.Drawing.Size(27, 13)
        Me.lblNextRunDate.TabIndex = 32
        Me.lblNextRunDate.Text = "N/A"
        '
        'txtReturnedText
        '
        Me.txtReturnedText.Location = New System.Drawing.Point(503, 45)
        Me.txtReturnedText.Multiline = True
        Me.txtReturnedText.Name = "txtReturnedText"
        Me.txtReturnedText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReturnedText.Size = New System.Drawing.Size(476, 390)
        Me.txtReturnedText.TabIndex = 34
        Me.txtReturnedText.TabStop = False
        Me.txtReturnedText.WordWrap = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(500, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Last Returned Text"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(113, 369)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Process Name:"
        '
        'lblKeyID
        '
        Me.lblKeyID.AutoSize = True
        Me.lblKeyID.Location = New System.Drawing.Point(36, 417)
        Me.lblKeyID.Name = "lblKeyID"
        Me.lblKeyID.Size = New System.Drawing.Size(27, 13)
        Me.lblKeyID.TabIndex = 39
        Me.lblKeyID.Text = "N/A"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 417)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "ID"
        '
        'frmEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(491, 447)
        Me.Controls.Add(Me.lblKeyID)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmdShowText)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblProcessName)
        Me.Controls.Add(Me.txtReturnedText)
        Me.Controls.Add(Me.lblLastRunDate)
        Me.Controls.Add(Me.lblNextRunDate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBoxSelectDays)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupRepetition)
        Me.Controls.Add(Me.txtArguments)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtTask)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTaskName)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit"
        Me.GroupRepetition.ResumeLayout(False)
        Me.GroupRepetition.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxSelectDays.ResumeLayout(False)
        Me.GroupBoxSelectDays.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTaskName As System.Windows.Forms.TextBox
    Friend WithEvents txtTask As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents txtArguments As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupRepetition As System.Windows.Forms.GroupBox
    Friend WithEvents rbMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents rbWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents rbDaily As System.Windows.Forms.RadioButton
    Friend WithEvents rbOnce As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnabled As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblProcessName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkSunday As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkMonday As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkThursday As System.Windows.Forms.CheckBox
    Friend WithEvents chkFriday As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSelectDays As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblLastRunDate As System.Windows.Forms.Label
    Friend WithEvents lblNextRunDate As System.Windows.Forms.Label
    Friend WithEvents txtReturnedText As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdShowText As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblKeyID As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
