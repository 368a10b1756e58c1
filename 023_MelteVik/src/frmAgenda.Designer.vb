<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgenda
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
        Me.components = New System.ComponentModel.Container()
        Dim PrintStyle6 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle7 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle8 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle9 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle10 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle1 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgenda))
        Dim PrintStyle2 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle3 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle4 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle5 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btMove = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.CalendarTabs = New C1.Win.C1Command.C1DockingTab()
        Me.CommonCalendar = New C1.Win.C1Command.C1DockingTabPage()
        Me.PersonalCalendar = New C1.Win.C1Command.C1DockingTabPage()
        Me.personal_schedule = New C1.Win.C1Schedule.C1Schedule()
        Me.Personal_Calendar = New C1.Win.C1Schedule.C1Calendar()
        Me.tmrCalendar = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNew = New System.Windows.Forms.ToolStripButton()
        Me.btOpen = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DayViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkWeekViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btToday = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btMoveTo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtCurrentItem = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btcustomer = New System.Windows.Forms.ToolStripButton()
        Me.btReservation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.common_calendar = New C1.Win.C1Schedule.C1Calendar()
        Me.common_schedule = New C1.Win.C1Schedule.C1Schedule()
        Me.Panel1.SuspendLayout()
        CType(Me.CalendarTabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CalendarTabs.SuspendLayout()
        Me.CommonCalendar.SuspendLayout()
        Me.PersonalCalendar.SuspendLayout()
        CType(Me.personal_schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.personal_schedule.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Personal_Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.common_calendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.common_schedule.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btMove)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 843)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1476, 102)
        Me.Panel1.TabIndex = 16
        '
        'btMove
        '
        Me.btMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btMove.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btMove.Location = New System.Drawing.Point(1278, 20)
        Me.btMove.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btMove.Name = "btMove"
        Me.btMove.Size = New System.Drawing.Size(165, 63)
        Me.btMove.TabIndex = 11
        Me.btMove.Text = "Annuleren"
        Me.btMove.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(1088, 17)
        Me.btOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(165, 66)
        Me.btOK.TabIndex = 10
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'CalendarTabs
        '
        Me.CalendarTabs.Controls.Add(Me.CommonCalendar)
        Me.CalendarTabs.Controls.Add(Me.PersonalCalendar)
        Me.CalendarTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalendarTabs.Location = New System.Drawing.Point(0, 32)
        Me.CalendarTabs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CalendarTabs.Name = "CalendarTabs"
        Me.CalendarTabs.Size = New System.Drawing.Size(1476, 811)
        Me.CalendarTabs.TabIndex = 18
        Me.CalendarTabs.TabsSpacing = 5
        Me.CalendarTabs.TabStyle = CType(6, C1.Win.C1Command.TabStyleEnum)
        Me.CalendarTabs.VisualStyle = CType(2, C1.Win.C1Command.VisualStyle)
        Me.CalendarTabs.VisualStyleBase = CType(2, C1.Win.C1Command.VisualStyle)
        '
        'CommonCalendar
        '
        Me.CommonCalendar.Controls.Add(Me.common_schedule)
        Me.CommonCalendar.Controls.Add(Me.common_calendar)
        Me.CommonCalendar.Location = New System.Drawing.Point(1, 30)
        Me.CommonCalendar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CommonCalendar.Name = "CommonCalendar"
        Me.CommonCalendar.Size = New System.Drawing.Size(1474, 780)
        Me.CommonCalendar.TabIndex = 0
        Me.CommonCalendar.Text = "Algemene agenda"
        '
        'PersonalCalendar
        '
        Me.PersonalCalendar.CaptionText = "Persoonlijke agenda"
        Me.PersonalCalendar.Controls.Add(Me.personal_schedule)
        Me.PersonalCalendar.Controls.Add(Me.Personal_Calendar)
        Me.PersonalCalendar.Location = New System.Drawing.Point(1, 30)
        Me.PersonalCalendar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PersonalCalendar.Name = "PersonalCalendar"
        Me.PersonalCalendar.Size = New System.Drawing.Size(1474, 780)
        Me.PersonalCalendar.TabIndex = 1
        Me.PersonalCalendar.Text = "Persoonlijke agenda"
        '
        'personal_schedule
        '
        Me.personal_schedule.CalendarInfo.CultureInfo = New System.Globalization.CultureInfo("nl-BE")
        Me.personal_schedule.CalendarInfo.DateFormatString = "d/MM/yyyy"
        Me.personal_schedule.CalendarInfo.EndDayTime = System.TimeSpan.Parse("19:00:00")
        Me.personal_schedule.CalendarInfo.StartDayTime = System.TimeSpan.Parse("07:00:00")
        Me.personal_schedule.CalendarInfo.TimeScale = System.TimeSpan.Parse("00:30:00")
        Me.personal_schedule.CalendarInfo.WeekStart = System.DayOfWeek.Monday
        Me.personal_schedule.CalendarInfo.WorkDays.AddRange(New System.DayOfWeek() {System.DayOfWeek.Monday, System.DayOfWeek.Tuesday, System.DayOfWeek.Wednesday, System.DayOfWeek.Thursday, System.DayOfWeek.Friday})
        Me.personal_schedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.personal_schedule.GroupPageSize = 2
        Me.personal_schedule.Location = New System.Drawing.Point(298, 0)
        Me.personal_schedule.Name = "personal_schedule"
        PrintStyle6.Description = "Daily Style"
        PrintStyle6.PreviewImage = CType(resources.GetObject("PrintStyle6.PreviewImage"), System.Drawing.Image)
        PrintStyle6.StyleName = "Daily"
        PrintStyle6.StyleSource = "day.c1d"
        PrintStyle7.Description = "Weekly Style"
        PrintStyle7.PreviewImage = CType(resources.GetObject("PrintStyle7.PreviewImage"), System.Drawing.Image)
        PrintStyle7.StyleName = "Week"
        PrintStyle7.StyleSource = "week.c1d"
        PrintStyle8.Description = "Monthly Style"
        PrintStyle8.PreviewImage = CType(resources.GetObject("PrintStyle8.PreviewImage"), System.Drawing.Image)
        PrintStyle8.StyleName = "Month"
        PrintStyle8.StyleSource = "month.c1d"
        PrintStyle9.Description = "Details Style"
        PrintStyle9.PreviewImage = CType(resources.GetObject("PrintStyle9.PreviewImage"), System.Drawing.Image)
        PrintStyle9.StyleName = "Details"
        PrintStyle9.StyleSource = "details.c1d"
        PrintStyle10.Context = CType(1, C1.C1Schedule.Printing.PrintContextType)
        PrintStyle10.Description = "Memo Style"
        PrintStyle10.PreviewImage = CType(resources.GetObject("PrintStyle10.PreviewImage"), System.Drawing.Image)
        PrintStyle10.StyleName = "Memo"
        PrintStyle10.StyleSource = "memo.c1d"
        Me.personal_schedule.PrintInfo.PrintStyles.AddRange(New C1.C1Schedule.Printing.PrintStyle() {PrintStyle6, PrintStyle7, PrintStyle8, PrintStyle9, PrintStyle10})
        Me.personal_schedule.ShowTitle = False
        Me.personal_schedule.Size = New System.Drawing.Size(1176, 780)
        Me.personal_schedule.TabIndex = 23
        '
        'Personal_Calendar
        '
        Me.Personal_Calendar.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.Personal_Calendar.BoldedDates = New Date(-1) {}
        Me.Personal_Calendar.CalendarDimensions = 4
        Me.Personal_Calendar.Dock = System.Windows.Forms.DockStyle.Left
        Me.Personal_Calendar.Location = New System.Drawing.Point(0, 0)
        Me.Personal_Calendar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Personal_Calendar.MaxSelectionCount = 70
        Me.Personal_Calendar.Name = "Personal_Calendar"
        Me.Personal_Calendar.Schedule = Me.personal_schedule
        Me.Personal_Calendar.Size = New System.Drawing.Size(298, 780)
        Me.Personal_Calendar.TabIndex = 22
        '
        'tmrCalendar
        '
        Me.tmrCalendar.Interval = 10000
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNew, Me.btOpen, Me.btDelete, Me.ToolStripSeparator1, Me.DayViewToolStripMenuItem, Me.WorkWeekViewToolStripMenuItem, Me.WeekViewToolStripMenuItem, Me.MonthViewToolStripMenuItem, Me.btToday, Me.ToolStripSeparator2, Me.btMoveTo, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.txtCurrentItem, Me.ToolStripSeparator4, Me.btcustomer, Me.btReservation, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1476, 32)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNew
        '
        Me.btNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNew.Image = My.Resources.Resources.new_32
        Me.btNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNew.Name = "btNew"
        Me.btNew.Size = New System.Drawing.Size(28, 29)
        Me.btNew.Text = "Nieuw agendapunt"
        '
        'btOpen
        '
        Me.btOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpen.Image = My.Resources.Resources.open_32
        Me.btOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(28, 29)
        Me.btOpen.Text = "Agendapunt openen"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.Image = My.Resources.Resources.waste_32
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(28, 29)
        Me.btDelete.Text = "Verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 32)
        '
        'DayViewToolStripMenuItem
        '
        Me.DayViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DayViewToolStripMenuItem.Image = CType(resources.GetObject("DayViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DayViewToolStripMenuItem.Name = "DayViewToolStripMenuItem"
        Me.DayViewToolStripMenuItem.Size = New System.Drawing.Size(36, 32)
        Me.DayViewToolStripMenuItem.Text = "Day View"
        '
        'WorkWeekViewToolStripMenuItem
        '
        Me.WorkWeekViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WorkWeekViewToolStripMenuItem.Image = CType(resources.GetObject("WorkWeekViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WorkWeekViewToolStripMenuItem.Name = "WorkWeekViewToolStripMenuItem"
        Me.WorkWeekViewToolStripMenuItem.Size = New System.Drawing.Size(36, 32)
        Me.WorkWeekViewToolStripMenuItem.Text = "Work Week View"
        '
        'WeekViewToolStripMenuItem
        '
        Me.WeekViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WeekViewToolStripMenuItem.Image = CType(resources.GetObject("WeekViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WeekViewToolStripMenuItem.Name = "WeekViewToolStripMenuItem"
        Me.WeekViewToolStripMenuItem.Size = New System.Drawing.Size(36, 32)
        Me.WeekViewToolStripMenuItem.Text = "Week View"
        '
        'MonthViewToolStripMenuItem
        '
        Me.MonthViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MonthViewToolStripMenuItem.Image = CType(resources.GetObject("MonthViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MonthViewToolStripMenuItem.Name = "MonthViewToolStripMenuItem"
        Me.MonthViewToolStripMenuItem.Size = New System.Drawing.Size(36, 32)
        Me.MonthViewToolStripMenuItem.Text = "Month View"
        '
        'btToday
        '
        Me.btToday.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btToday.Image = CType(resources.GetObject("btToday.Image"), System.Drawing.Image)
        Me.btToday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btToday.Name = "btToday"
        Me.btToday.Size = New System.Drawing.Size(85, 29)
        Me.btToday.Text = "Vandaag"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 32)
        '
        'btMoveTo
        '
        Me.btMoveTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btMoveTo.Image = My.Resources.Resources.kalender_32
        Me.btMoveTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btMoveTo.Name = "btMoveTo"
        Me.btMoveTo.Size = New System.Drawing.Size(28, 29)
        Me.btMoveTo.Text = "Agenda punt verplaatsen naar ...."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(175, 29)
        Me.ToolStripLabel1.Text = "Huidig agendapunt :"
        '
        'txtCurrentItem
        '
        Me.txtCurrentItem.BackColor = System.Drawing.Color.White
        Me.txtCurrentItem.Name = "txtCurrentItem"
        Me.txtCurrentItem.ReadOnly = True
        Me.txtCurrentItem.Size = New System.Drawing.Size(373, 32)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 32)
        '
        'btcustomer
        '
        Me.btcustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcustomer.Image = My.Resources.Resources.customer_32
        Me.btcustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcustomer.Name = "btcustomer"
        Me.btcustomer.Size = New System.Drawing.Size(28, 29)
        Me.btcustomer.Text = "Klant openen"
        Me.btcustomer.Visible = False
        '
        'btReservation
        '
        Me.btReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReservation.Image = My.Resources.Resources.reservation_32
        Me.btReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReservation.Name = "btReservation"
        Me.btReservation.Size = New System.Drawing.Size(28, 29)
        Me.btReservation.Text = "Reservering openen"
        Me.btReservation.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(28, 29)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'common_calendar
        '
        Me.common_calendar.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.common_calendar.BoldedDates = New Date(-1) {}
        Me.common_calendar.CalendarDimensions = 4
        Me.common_calendar.Dock = System.Windows.Forms.DockStyle.Left
        Me.common_calendar.Location = New System.Drawing.Point(0, 0)
        Me.common_calendar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.common_calendar.MaxSelectionCount = 70
        Me.common_calendar.Name = "common_calendar"
        Me.common_calendar.Schedule = Me.common_schedule
        Me.common_calendar.Size = New System.Drawing.Size(298, 780)
        Me.common_calendar.TabIndex = 23
        '
        'common_schedule
        '
        Me.common_schedule.CalendarInfo.CultureInfo = New System.Globalization.CultureInfo("nl-BE")
        Me.common_schedule.CalendarInfo.DateFormatString = "d/MM/yyyy"
        Me.common_schedule.CalendarInfo.EndDayTime = System.TimeSpan.Parse("19:00:00")
        Me.common_schedule.CalendarInfo.StartDayTime = System.TimeSpan.Parse("07:00:00")
        Me.common_schedule.CalendarInfo.TimeScale = System.TimeSpan.Parse("00:30:00")
        Me.common_schedule.CalendarInfo.WeekStart = System.DayOfWeek.Monday
        Me.common_schedule.CalendarInfo.WorkDays.AddRange(New System.DayOfWeek() {System.DayOfWeek.Monday, System.DayOfWeek.Tuesday, System.DayOfWeek.Wednesday, System.DayOfWeek.Thursday, System.DayOfWeek.Friday})
        Me.common_schedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.common_schedule.GroupPageSize = 2
        Me.common_schedule.Location = New System.Drawing.Point(298, 0)
        Me.common_schedule.Name = "common_schedule"
        Me.common_schedule.PrintInfo.IsPrintingEnabled = False
        PrintStyle1.Description = "Daily Style"
        PrintStyle1.PreviewImage = CType(resources.GetObject("PrintStyle1.PreviewImage"), System.Drawing.Image)
        PrintStyle1.StyleName = "Daily"
        PrintStyle1.StyleSource = "day.c1d"
        PrintStyle2.Description = "Weekly Style"
        PrintStyle2.PreviewImage = CType(resources.GetObject("PrintStyle2.PreviewImage"), System.Drawing.Image)
        PrintStyle2.StyleName = "Week"
        PrintStyle2.StyleSource = "week.c1d"
        PrintStyle3.Description = "Monthly Style"
        PrintStyle3.PreviewImage = CType(resources.GetObject("PrintStyle3.PreviewImage"), System.Drawing.Image)
        PrintStyle3.StyleName = "Month"
        PrintStyle3.StyleSource = "month.c1d"
        PrintStyle4.Description = "Details Style"
        PrintStyle4.PreviewImage = CType(resources.GetObject("PrintStyle4.PreviewImage"), System.Drawing.Image)
        PrintStyle4.StyleName = "Details"
        PrintStyle4.StyleSource = "details.c1d"
        PrintStyle5.Context = CType(1, C1.C1Schedule.Printing.PrintContextType)
        PrintStyle5.Description = "Memo Style"
        PrintStyle5.PreviewImage = CType(resources.GetObject("PrintStyle5.PreviewImage"), System.Drawing.Image)
        PrintStyle5.StyleName = "Memo"
        PrintStyle5.StyleSource = "memo.c1d"
        Me.common_schedule.PrintInfo.PrintStyles.AddRange(New C1.C1Schedule.Printing.PrintStyle() {PrintStyle1, PrintStyle2, PrintStyle3, PrintStyle4, PrintStyle5})
        Me.common_schedule.Size = New System.Drawing.Size(1176, 780)
        Me.common_schedule.TabIndex = 24
        '
        'frmAgenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1476, 945)
        Me.Controls.Add(Me.CalendarTabs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmAgenda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agenda"
        Me.Panel1.ResumeLayout(False)
        CType(Me.CalendarTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CalendarTabs.ResumeLayout(False)
        Me.CommonCalendar.ResumeLayout(False)
        Me.PersonalCalendar.ResumeLayout(False)
        CType(Me.personal_schedule.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.personal_schedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Personal_Calendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.common_calendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.common_schedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btMove As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents CalendarTabs As C1.Win.C1Command.C1DockingTab
    Friend WithEvents CommonCalendar As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents PersonalCalendar As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents Personal_Calendar As C1.Win.C1Schedule.C1Calendar
    Friend WithEvents tmrCalendar As System.Windows.Forms.Timer
    Friend WithEvents btOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DayViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkWeekViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btToday As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btMoveTo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtCurrentItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btcustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents personal_schedule As C1.Win.C1Schedule.C1Schedule
    Friend WithEvents common_schedule As C1.Win.C1Schedule.C1Schedule
    Friend WithEvents common_calendar As C1.Win.C1Schedule.C1Calendar
End Class
