/*
 * Shows one or more days as side-by-side day columns, one per visible group item, with an optional
 * all-day band above a vertically scrolled grid of time slots. BuildDates picks the dates from the
 * view mode, the compressed flag and the working-day settings. RebuildLayout builds the column
 * header and one DayColumn per group from those dates. Layout then runs CalculateLayout to size
 * the all-day band, slot height, scroll bars and column widths, and LayoutChildren places the
 * parts left to right, or mirrored for right-to-left. Two bars are kept: allDayScrollBar moves
 * only the all-day band, while MainScrollBar moves the columns and the header together. The drag
 * and keyboard shift overrides keep appointment times within the shown days and slots.
 */
namespace C1.Win.C1Schedule.UI
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Windows.Forms;

    using C1.C1Schedule;
    using C1.Framework;
    using C1.Win.C1Schedule;

    /// <summary>
    /// Day or week view built on TimelineViewBase; the mode and the all-day flag decide which dates
    /// and which areas are shown.
    /// </summary>
    internal class DayOrWeekView : TimelineViewBase
    {
        #region fields
        /// <summary>
        /// Starting height in pixels of the all-day band; CalculateLayout raises it to the tallest
        /// height any DayColumn reports.
        /// </summary>
        internal static int DefaultAllDayHeight = 50;
        private ViewMode viewMode;
        private bool showAllDay;
        /// <summary>
        /// -1 means no fixed band height, so CalculateLayout uses the measured all-day content
        /// height instead.
        /// </summary>
        private int allDayHeight = -1;
        #endregion fields

        #region inner classes
        /// <summary>
        /// Day lists au() days, or one, from the date; Week and WorkWeek list seven days from
        /// qb.e(date), and WorkWeek then drops non-working days.
        /// </summary>
        internal enum ViewMode
        {
            Day      = 0,
            WorkWeek = 1,
            Week     = 2,
        }
        #endregion inner classes

        #region implementation
        /// <summary>
        /// Created on the first RebuildLayout and kept afterwards; it scrolls only the all-day
        /// band, separately from MainScrollBar.
        /// </summary>
        private ScrollBarElement allDayScrollBar;
        /// <summary>
        /// viewMode is set before NavigateTo because NavigateTo rebuilds the layout, and BuildDates
        /// reads the mode through ScrollToStart().
        /// </summary>
        internal DayOrWeekView(ScheduleControl control, ScheduleViewModel model, DateTime date, ViewMode mode) : base(control, model)
        {
            this.showAllDay = control.m();
            this.viewMode = mode;
            this.NavigateTo(date, false);
        }
        /// <summary>
        /// Shows an explicit date list in Day mode; dates must hold at least one entry since
        /// dates[0] is read, and RebuildLayout(false) keeps the list LoadDates built instead of
        /// rebuilding it from one date.
        /// </summary>
        internal DayOrWeekView(ScheduleControl control, ScheduleViewModel model, DateTime[] dates) : base(control, model)
        {
            this.LoadDates(dates);
            this.showAllDay = control.m();
            this.viewMode = ViewMode.Day;
            base.a(dates[0]);
            this.RebuildLayout(false);
        }
        /// <summary>
        /// Returns the current ViewMode; BuildDates and the NavigateTo override branch on it.
        /// </summary>
        internal ViewMode ScrollToStart()
        {
            return this.viewMode;
        }

        /// <summary>
        /// Clearing qc makes the NavigateTo override skip its same-week early return, so the dates
        /// are rebuilt around q().CurrentDate for the new mode.
        /// </summary>
        internal void Mode(ViewMode mode)
        {
            if (this.viewMode != mode)
            {
                this.viewMode = mode;
                this.qc = null;
                this.NavigateTo(this.q().CurrentDate, false);
            }
        }
        /// <summary>
        /// Returns showAllDay. It has the same name as the protected base method, so RebuildLayout
        /// calls base.ApplySettings() to reach the base step.
        /// </summary>
        internal bool ApplySettings()
        {
            return this.showAllDay;
        }

        /// <summary>
        /// Called through a DayOrWeekView reference, this one-argument IsCompressed toggles the
        /// all-day band, not the base compressed flag, and rebuilds the dates.
        /// </summary>
        internal void IsCompressed(bool value)
        {
            if (this.showAllDay != value)
            {
                this.showAllDay = value;
                this.RebuildLayout(true);
            }
        }
        /// <summary>
        /// AdjustEnd and ApplyDrag clamp times against this end; in compressed mode it is n() plus
        /// px.EndDayTime rather than the base value.
        /// </summary>
        protected override DateTime ViewEnd()
        {
            if (this.IsCompressed())
            {
                return this.n().Add(px.EndDayTime);
            }
            return base.ViewEnd();
        }
        /// <summary>
        /// For appointments shorter than a day, a start later than the second-to-last entry of
        /// ColumnHeader.c() is pulled back to that entry's time on the same date. For example, if
        /// that entry is 17:30, a start of 19:00 becomes 17:30. ColumnHeader.c() must hold at least
        /// two entries.
        /// </summary>
        protected override DateTime AdjustStart(Appointment appointment, DateTime start)
        {
            if (appointment.Duration.TotalHours < 24)
            {
                TimeSpan time = start.TimeOfDay;
                DateTime lastSlot = this.ColumnHeader.c()[this.ColumnHeader.c().Count - 2];

                if (time > lastSlot.TimeOfDay)
                {
                    // The new start is the original date plus the time of that entry; lastSlot is
                    // reused here only as a temporary.
                    System.DateTime day = start.Date;
                    lastSlot = day;
                    day = lastSlot.Add(this.ColumnHeader.c()[this.ColumnHeader.c().Count - 2].TimeOfDay);
                    start = day;
                }
            }
            return base.AdjustStart(appointment, start);
        }
        protected override DateTime AdjustEnd(Appointment appointment, DateTime start, DateTime end)
        {
            // Shorter-than-a-day items are clipped at the next midnight and then given at least
            // one TimeScale. Example with a 30-minute TimeScale: start 23:45 and end 00:30 the
            // next day gives an end of 00:00; that is only 15 minutes, so the end becomes 00:15.
            if (appointment.Duration.TotalHours < 24)
            {
                // prevent wrap around 00:00:00
                if (end.Date != start.Date)
                {
                    end = start.Date.AddDays(1);
                }
                // must be at least equal TimeScale 
                if ((end.Subtract(start)) < this.px.TimeScale)
                {
                    end = start.Add(this.px.TimeScale);
                }
            }
            else
            {
                // Items of a day or more that run past the limit return n().AddDays(1) directly,
                // so base.AdjustEnd is not applied. All-day events are checked against ViewEnd(),
                // other items against n() plus one day.
                if (appointment.AllDayEvent && (end > this.ViewEnd()))
                {
                    return this.n().AddDays(1);
                }

                if (!appointment.AllDayEvent && (end > this.n().AddDays(1)))
                {
                    return this.n().AddDays(1);
                }
            }
            return base.AdjustEnd(appointment, start, end);
        }
        /// <summary>
        /// Runs the base header update first, then has each panel lay out its navigation buttons
        /// again; AutoScrollOnMouse calls this after each scroll step.
        /// </summary>
        internal override void UpdateItems()
        {
            base.UpdateItems();
            foreach (GroupGridPanel panel in this.s())
            {
                panel.LayoutNavigationButtons();
            }
        }
        /// <summary>
        /// An explicit date list is always shown in Day mode, so later NavigateTo calls skip the
        /// week early return.
        /// </summary>
        internal override void SetDates(DateTime[] dates)
        {
            this.viewMode = ViewMode.Day;
            base.SetDates(dates);
        }
        /// <summary>
        /// In Week and WorkWeek modes, a date already among the shown days returns at once without
        /// rebuilding, and the select request is then ignored. Day mode always goes through the
        /// base rebuild.
        /// </summary>
        internal override void NavigateTo(DateTime date, bool select)
        {
            if (this.qc != null && this.ScrollToStart() != ViewMode.Day && this.qc.Contains(date.Date))
            {
                return;
            }
            base.NavigateTo(date, select);
        }
        /// <summary>
        /// Builds the sorted list of shown dates for the mode, then gives the first shown date to
        /// base.a.
        /// </summary>
        protected override void BuildDates(DateTime date)
        {
            date = date.Date;
            // Dates past px.LastTime are moved back to px.LastDate.
            if (date > px.LastTime)
            {
                date = px.LastDate;
            }
            List<DateTime> lis = new List<DateTime>();

            // Read before qc can be replaced; the compressed branch and the comparison at the end
            // use this earlier count.
            int dayCount = this.au();

            if (this.ScrollToStart() != ViewMode.Day)
            {
                // Seven consecutive days are listed starting at qb.e(date).
                date = this.qb.e(date);
                for (int i = 0; i < 7; i++)
                {
                    lis.Add(date.AddDays(i));
                }
                // filter work days when "WorkDays Only" is set.
                if (!this.px.NoWorkingDays && this.ScrollToStart() == ViewMode.WorkWeek)
                {
                    // tmp holds the seven days so they can be restored if filtering leaves none.
                    // The loop runs backwards so RemoveAt never shifts an index not yet visited.
                    List<DateTime> tmp = new List<DateTime>(lis);
                    for (int i = 6; i >= 0; i--)
                    {
                        if (!this.px.IsWorkingDay(lis[i]))
                        {
                            lis.RemoveAt(i);
                        }
                    }
                    // if all days in week is not work days then use visible days only
                    if (lis.Count == 0)
                    {
                        // The seven days are restored and tested this time against px.WorkDays
                        // membership of their DayOfWeek instead of IsWorkingDay.
                        lis = tmp;

                        for (int i = 6; i >= 0; i--)
                        {
                            if (!px.WorkDays.Contains(lis[i].DayOfWeek))
                            {
                                lis.RemoveAt(i);
                            }
                        }
                    }
                }
            }
            else if (this.IsCompressed() && !px.NoWorkingDays && dayCount > 0)
            {
                // we need to find actual range to show
                // if we'll show only working days
                var dd = date.Subtract(this.qc[0]);
                // s is the whole-day distance from qc[0] to the target. Moving forward starts from
                // qc[0] and moving back from qc[dayCount - 1], shifted by s days; the loop then
                // collects dayCount working days in that direction. Example: qc is Mon to Fri and
                // the target is the Monday a week later, so s is 7 and the days collected are next
                // Mon to Fri. For the Monday a week earlier, s is -7, the walk starts at the
                // previous Fri with delta -1, and collects Fri, Thu, Wed, Tue, Mon.
                int s = (int)dd.TotalDays;
                date = (s < 0 ? this.qc[dayCount - 1] : this.qc[0]).AddDays(s);
                int delta = s < 0 ? -1 : 1;
                for (int i = 0; i < dayCount; i++)
                {
                    while (!this.px.IsWorkingDay(date))
                    {
                        date = date.AddDays(delta);
                    }
                    lis.Add(date);
                    date = date.AddDays(delta);
                }
            }
            else
            {
                // With au() at 0, one day is still shown.
                int n = dayCount > 0 ? dayCount : 1;
                for (int i = 0; i < n; i++)
                {
                    lis.Add(date.AddDays(i));
                }
            }
            // Needed because the backward compressed walk collects the dates in descending order.
            lis.Sort();
            // if counts are the same and only dates are different - we can use dates from qc
            if (dayCount != lis.Count || this.qc[0] != lis[0])
            {
                this.qc = lis;
            }
            base.a(this.qc[0]);
        }
        /// <summary>
        /// Order matters: base.ApplySettings may record the first visible time before the panels
        /// are replaced, the scroll bars must exist before ApplyStyles, and base.RebuildLayout runs
        /// last so the initial scroll is re-armed for the new columns.
        /// </summary>
        internal override void RebuildLayout(bool rebuildDates)
        {
            base.ApplySettings();

            // Checked before the children are replaced, so focus can be given to the selected
            // group's new panel; skipped in design mode.
            bool hadFocus = !this.q().IsDesignMode && this.ContainsFocus;

            // Both bars are created only on the first rebuild, so their ValueChanged handlers are
            // attached once.
            if (this.allDayScrollBar == null)
            {
                this.allDayScrollBar = new ScrollBarElement(false);
                this.allDayScrollBar.Width = SystemInformation.VerticalScrollBarWidth;
                this.Children.Add(this.allDayScrollBar);
                this.allDayScrollBar.ValueChanged += new EventHandler(this.OnAllDayScrollChanged);
            }
            if (this.MainScrollBar == null)
            {
                this.MainScrollBar = new ScrollBarElement(false);
                this.MainScrollBar.Width = SystemInformation.VerticalScrollBarWidth;
                this.Children.Add(this.MainScrollBar);
                this.MainScrollBar.ValueChanged += new EventHandler(this.OnMainScrollChanged);
            }

            this.ApplyStyles();
            base.f();

            if (rebuildDates)
            {
                this.BuildDates(this.o());
            }

            // With no dates, no header or columns are built.
            if (this.au() == 0)
            {
                return;
            }
            this.ColumnHeader = ColumnHeaderPanel.a(this);
            this.Children.Add(this.ColumnHeader);
            foreach (ScheduleGroupItem groupItem in this.q().VisibleGroupItems)
            {
                // Every DayColumn receives the same qc list and the same ColumnHeader, which keeps
                // the columns and the header in step.
                this.s().Add(new DayColumn(this, this.qc, this.ColumnHeader, groupItem));
            }
            // Dates in qc have no time part, so Contains matches DateTime.Today only when today is
            // shown.
            if (this.qc.Contains(DateTime.Today))
            {
                this.ColumnHeader.a9();
            }
            base.RebuildLayout(rebuildDates);

            if (hadFocus)
            {
                foreach (GroupGridPanel panel in this.s())
                {
                    if (panel.GetGroupItem().IsSelected)
                    {
                        panel.Focus();
                        break;
                    }
                }
            }
        }
        /// <summary>
        /// Sizes the view from the client area. qe is the day-name row height, measured from sample
        /// text plus padding. The all-day band takes the largest column need, up to a third of the
        /// remaining height. Slot height qf is raised so the slots at least fill that space. Scroll
        /// bar ranges and column widths are then set from these values.
        /// </summary>
        private void CalculateLayout(Graphics graphics)
        {
            if (this.au() == 0)
            {
                return;
            }
            int headerHeight = this.s()[0].Rows[0].Height;
            Size textSize = new TextElement(this.p().DayViewDayName).Measure(graphics, "12D");
            // The day-name row height comes from the measured text height plus the style padding
            // and 2 pixels.
            this.qe = textSize.Height + this.p().DayViewDayName.Padding.Height + 2;

            int allDayContent = 0;
            if (this.showAllDay)
            {
                allDayContent = DefaultAllDayHeight;
                foreach (GroupGridPanel panel in this.s())
                {
                    int height = ((DayColumn)panel).a(allDayContent);
                    if (height > allDayContent)
                    {
                        allDayContent = height;
                    }
                }
            }
            else
            {
                // Without the band, the day-name row gets 2 more pixels.
                this.qe += 2;
            }

            // Example: client height 600, header row 40 and qe 20 give 540 available; an all-day
            // content height of 250 is over 540 / 3 = 180, so the band is 180 and 360 pixels
            // remain for the slots.
            int allDayArea = this.allDayHeight == -1 ? allDayContent : this.allDayHeight;
            int available = (this.r().ClientSize.Height - headerHeight) - this.qe;
            if (allDayArea > (available / 3))
            {
                allDayArea = (available / 3);
            }
            available -= allDayArea;


            this.qf = this.ColumnHeader.b();
            // ColumnHeader.c() must hold at least two entries, or the division below fails.
            // Example: 360 available and 24 slots give a minimum of 15; if ColumnHeader.b() gives
            // 20, qf stays 20 and the content height is max(480, 360) = 480.
            int slotCount = this.ColumnHeader.c().Count - 1;
            int minSlotHeight = available / slotCount;
            if (this.qf < minSlotHeight)
            {
                this.qf = minSlotHeight;
            }

            int contentHeight = Math.Max(this.qf * slotCount, available);

            if (this.showAllDay)
            {
                // The all-day bar spans the header, the day-name row and the band, and can scroll
                // only the band content that does not fit. The main bar covers the rest of the
                // height.
                this.allDayScrollBar.Height = headerHeight + this.qe + allDayArea;
                this.allDayScrollBar.Maximum = allDayContent - allDayArea;
                this.allDayScrollBar.Enabled = this.allDayScrollBar.Maximum > 0;
                this.allDayScrollBar.SmallChange = this.qf;

                this.MainScrollBar.Height = this.Height - this.allDayScrollBar.Height;
                this.MainScrollBar.Maximum = contentHeight - this.MainScrollBar.Height;
            }
            else
            {
                // Without the band, the main bar covers the whole view and its range also adds qe;
                // a range of zero or less disables it.
                this.allDayScrollBar.Height = 0;
                this.MainScrollBar.Height = this.Height;
                this.MainScrollBar.Maximum = contentHeight - this.MainScrollBar.Height + this.qe;
            }
            this.MainScrollBar.SmallChange = this.qf;
            this.MainScrollBar.Enabled = this.MainScrollBar.Maximum > 0;

            // Each column gets (remaining + spacing) / count - spacing, so n columns and n - 1
            // gaps fill the width. Example: remaining 700, spacing 4 and 3 columns give 230 each.
            // After two columns, 232 remain; since 232 - 230 is less than 230, the last column
            // takes all 232.
            int spacing = this.m();
            int remaining = this.r().ClientSize.Width - this.ColumnHeader.Width - this.MainScrollBar.Width;
            int columnWidth = (remaining + spacing) / this.s().Count - spacing;
            if (columnWidth > 0 && this.qf > 0)
            {
                foreach (DayColumn column in this.s())
                {
                    if (remaining > columnWidth && remaining - columnWidth < columnWidth)
                    {
                        columnWidth = remaining;
                    }
                    // Widths are redistributed only on change, but row heights, band size and
                    // content height are set on every column each pass.
                    if (column.Width != columnWidth)
                    {
                        column.DistributeColumnWidths(columnWidth, -1, 0);
                        column.b(columnWidth);
                    }
                    remaining -= columnWidth + spacing;
                    column.Rows[1].Height = this.qe;
                    column.a(allDayArea, allDayContent);
                    column.c(contentHeight);
                }
                // Header row 0 is made as tall as the header, day-name row and band together, so
                // the time rows line up with the column slots; GetScrollOrigin reads this height.
                this.ColumnHeader.Rows[0].Height = headerHeight + this.qe + allDayArea;
                this.ColumnHeader.bb(contentHeight);
            }
        }
        /// <summary>
        /// Moves an all-day start one day earlier onto a shown date, keeping its time of day. The
        /// loop scans qc from the end; at the first date on or before the target, it jumps the
        /// target back to that date if needed. In compressed mode, when the date is not shown, it
        /// steps one more day back and keeps scanning. Example: qc is Mon, Tue, Thu and the start
        /// is Thu; the target Wed jumps to Tue. The start is left unchanged if the result is not a
        /// shown date.
        /// </summary>
        protected override void ShiftStartBack(Appointment appointment)
        {
            DateTime start = appointment.Start.AddDays(-1);
            for (int i = this.au() - 1; i >= 0; i--)
            {
                if (this.qc[i] <= start.Date)
                {
                    if (this.qc[i] < start.Date)
                    {
                        int s = (int)(this.qc[i] - start.Date).TotalDays;
                        start = start.AddDays(s);
                    }
                    if (!this.IsCompressed() || this.qc.Contains(start.Date))
                    {
                        break;
                    }
                    start = start.AddDays(-1);
                }
            }
            if (this.qc.Contains(start.Date))
            {
                appointment.Start = start;
            }
        }

        /// <summary>
        /// Mirror of ShiftStartBack: scans qc from the front for the first shown date on or after
        /// one day later, and jumps forward to it.
        /// </summary>
        protected override void ShiftStartForward(Appointment appointment)
        {
            DateTime start = appointment.Start.AddDays(1);
            for (int i = 0; i < this.au(); i++)
            {
                if (this.qc[i] >= start.Date)
                {
                    if (this.qc[i] > start.Date)
                    {
                        int s = (int)(this.qc[i] - start.Date).TotalDays;
                        start = start.AddDays(s);
                    }
                    if (!this.IsCompressed() || this.qc.Contains(start.Date))
                    {
                        break;
                    }
                    start = start.AddDays(1);
                }
            }
            if (this.qc.Contains(start.Date))
            {
                appointment.Start = start;
            }
        }

        /// <summary>
        /// All-day events move by whole shown days; other items move by one TimeScale through
        /// ShiftBy.
        /// </summary>
        protected override void ShiftEarlier(Appointment appointment)
        {
            if (appointment.AllDayEvent)
            {
                this.ShiftStartBack(appointment);
                return;
            }
            this.ShiftBy(appointment, this.px.TimeScale.Negate());
        }

        protected override void ShiftLater(Appointment appointment)
        {
            if (appointment.AllDayEvent)
            {
                this.ShiftStartForward(appointment);
                return;
            }
            this.ShiftBy(appointment, this.px.TimeScale);
        }
        /// <summary>
        /// Both ends are moved by offset; the new start is kept only if some shown day's range,
        /// from the time of ColumnHeader.f() to the time of ColumnHeader.e(), overlaps the moved
        /// span. A zero time from e() counts as the end of the day. If a day matches, the first
        /// column scrolls to the new start; otherwise the appointment is left unchanged.
        /// </summary>
        private void ShiftBy(Appointment appointment, TimeSpan offset)
        {
            DateTime start = appointment.Start.Add(offset);
            DateTime end = appointment.End.Add(offset);
            TimeSpan dayEnd = this.ColumnHeader.e().TimeOfDay;
            if (dayEnd == System.TimeSpan.Zero)
            {
                dayEnd = System.TimeSpan.FromDays(1);
            }
            foreach (DateTime day in this.qc)
            {
                if (start < day.Add(dayEnd))
                {
                    if (end > day.Add(this.ColumnHeader.f().TimeOfDay))
                    {
                        appointment.Start = start;

                        this.s()[0].SetDisplayDate(start);
                        return;
                    }
                }
            }
        }

        /// <summary>
        /// Clamps the drag time before ViewEnd and records the old start, all-day flag and
        /// durations. It then sets the new start by where the pointer is: the slot area, an element
        /// for which j() is true, or elsewhere. Returns true if the base or any of those values
        /// reported a change.
        /// </summary>
        protected override bool ApplyDrag(AppointmentElement element, Point location, DateTime time)
        {
            if (time >= this.ViewEnd())
            {
                time = this.ViewEnd().Add(this.px.TimeScale.Negate());
            }
            // A time whose date equals DateTime.MinValue plus one day keeps its time of day but
            // takes the date of LastAcceptedStart.
            if (time.Date == DateTime.MinValue.AddDays(1))
            {
                time = element.k().LastAcceptedStart.Date.Add(time.TimeOfDay);
            }
            bool changed = base.ApplyDrag(element, location, time);
            Appointment appointment = element.k();
            DateTime oldStart = appointment.Start;
            bool oldAllDay = appointment.AllDayEvent;
            TimeSpan oldDuration = appointment.Duration;
            TimeSpan lastDuration = appointment.LastAcceptedDuration;

            DateTime dragStart = appointment.DragStartValue;
            // Without a recorded DragStartValue, the element's n() value is the reference point
            // for the offsets below.
            if (dragStart == DateTime.MinValue)
            {
                dragStart = element.n();
            }

            // GetScrollOrigin().Y is the full header row height, so points below it are in the
            // time-slot area, where the item becomes a timed appointment.
            if (location.Y > this.GetScrollOrigin().Y)
            {
                appointment.AllDayEvent = false;
                // An item of a day or more dropped into the slots is cut down to one TimeScale at
                // the drop time; shorter items keep their offset from the drag start.
                if (lastDuration.TotalDays >= 1)
                {
                    appointment.Duration = this.px.TimeScale;
                    appointment.Start = time;
                }
                else
                {
                    appointment.Start = appointment.LastAcceptedStart.Add(time.Subtract(dragStart));
                }
            }
            else if (element.j())
            {
                // When o() is false and the band is shown, the item becomes all-day at the drop
                // time.
                if (!element.o() && this.showAllDay)
                {
                    appointment.Start = time;
                    appointment.AllDayEvent = true;
                }
                else if (appointment.AllDayEvent)
                {
                    // Example: LastAcceptedStart Mon 00:00, drag start Tue and time Wed 09:00 give
                    // Mon + 1 day 9 hours = Tue 09:00.
                    appointment.Start = appointment.LastAcceptedStart.Date.Add(time.Subtract(dragStart.Date));
                }
                else
                {
                    appointment.Start = appointment.LastAcceptedStart.Add(time.Subtract(dragStart));
                }
            }
            else
            {
                if (Control.MouseButtons == MouseButtons.Left)
                {
                    // A left-button drag of an element not in pz ends here: e() is called, the
                    // owner of the panel under the pointer is found, a() is called with it, and
                    // false is returned.
                    if (!this.pz.Contains(element))
                    {
                        element.e();
                        BaseObject owner = null;
                        GroupGridPanel panel = this.d(location);
                        if (panel != null)
                        {
                            owner = panel.GetOwner();
                        }
                        this.a(element.k(), owner);
                        return false;
                    }
                }
                appointment.Start = appointment.LastAcceptedStart.Date.Add(time.Subtract(dragStart.Date));
            }
            return (changed || (appointment.Start != oldStart) || (oldAllDay != appointment.AllDayEvent) || (oldDuration != appointment.Duration));
        }
        /// <summary>
        /// The base styles MainScrollBar; the all-day bar gets the same treatment.
        /// </summary>
        internal override void ApplyStyles()
        {
            base.ApplyStyles();
            this.r().j().ApplyScrollBarElementStyles(this.allDayScrollBar, true);
        }

        #region Layout and paint
        #region Private methods

        /// <summary>
        /// Auto-size children are measured first. The parts are then placed: header, then columns
        /// separated by spacing, then both bars stacked at the far edge, with the all-day bar above
        /// the main bar. Right to left puts the bars first and the header last, and the columns
        /// keep their order in s(). Zero-width parts do not advance the position, and the last gap
        /// is taken back. Dirty children are laid out, and the pending initial scroll runs last.
        /// </summary>
        protected override void LayoutChildren(Graphics g)
        {
            Rectangle rcContent = this.ContentBounds;
            Point location = rcContent.Location;
            int spacing = this.m();
            foreach (Element child in this.Children)
            {
                if (child.AutoSize)
                {
                    child.SetFlags(ElementFlags.AutoSizeUpdate, true);
                    child.Layout(g);
                }
            }
            if (this.RightToLeft)
            {
                this.allDayScrollBar.Location = location;
                this.MainScrollBar.Location = new Point(location.X, location.Y + this.allDayScrollBar.Height);
                location.Offset(this.allDayScrollBar.Width, 0);
                foreach (GroupGridPanel panel in this.s())
                {
                    panel.Location = location;
                    if (panel.Width > 0)
                    {
                        location.Offset(panel.Width + spacing, 0);
                    }
                }
                // Takes back the spacing added after the last column.
                location.Offset(-spacing, 0);
                this.ColumnHeader.Location = location;
            }
            else
            {
                this.ColumnHeader.Location = location;
                if (this.ColumnHeader.Width > 0)
                {
                    location.Offset(this.ColumnHeader.Width, 0);
                }
                foreach (GroupGridPanel panel in this.s())
                {
                    panel.Location = location;
                    if (panel.Width > 0)
                    {
                        location.Offset(panel.Width + spacing, 0);
                    }
                }
                location.Offset(-spacing, 0);
                this.allDayScrollBar.Location = location;
                this.MainScrollBar.Location = new Point(location.X, location.Y + this.allDayScrollBar.Height);
            }
            ((IScrollOffsetTarget)this.ColumnHeader).a(this.ColumnHeader.Left);
            foreach (GroupGridPanel panel in this.s())
            {
                ((DayColumn)panel).a1();
            }
            // Runs after each DayColumn's a1() and before the columns' UpdateLayout.
            this.ColumnHeader.a7();
            foreach (GroupGridPanel panel in this.s())
            {
                panel.UpdateLayout();
            }
            if (ColumnHeader.IsDirty)
            {
                ColumnHeader.Layout(g);
            }
            foreach (GroupGridPanel panel in this.s())
            {
                if (panel.IsDirty)
                {
                    // Each column re-laid out here has the main scroll offset applied again
                    // through d().
                    panel.Layout(g);
                    ((DayColumn)panel).d(this.ScrollOffset());
                }
            }
            foreach (Element child in this.Children)
            {
                if (child.IsDirty)
                    child.Layout(g);
            }

            // Runs after the columns have bounds, because the base returns early while the first
            // column has no height.
            base.ScrollToStart();
        }

        /// <summary>
        /// Does nothing while there are no columns. The size is matched to the control's client
        /// area, and CalculateLayout runs before base.Layout so that sizes are set first.
        /// </summary>
        public override void Layout(Graphics g)
        {
            if (this.s().Count == 0)
            {
                return;
            }
            if (!this.Size.Equals(this.r().ClientSize))
            {
                this.SizeToContent(g, false, this.r().ClientSize);
            }
            this.b(g);
            this.CalculateLayout(g);
            base.Layout(g);
        }
        /// <summary>
        /// The Y value is the whole header row height set in CalculateLayout, so both the all-day
        /// band and the day-name row lie above the origin.
        /// </summary>
        public override Point GetScrollOrigin()
        {
            return new Point(0, this.ColumnHeader.Rows[0].Height);
        }
        /// <summary>
        /// The band offset is the negated all-day bar value, the same convention the base uses for
        /// the main bar.
        /// </summary>
        public int AllDayScrollValue()
        {
            return -this.allDayScrollBar.Value;
        }
        /// <summary>
        /// Unlike the base's one-argument ScrollOffset, this one sets the all-day bar; the base
        /// call is named explicitly where the main bar is meant.
        /// </summary>
        public void ScrollOffset(int value)
        {
            this.allDayScrollBar.Value = -value;
        }

        /// <summary>
        /// Only the all-day band of each DayColumn moves; the time slots keep their position.
        /// </summary>
        private void OnAllDayScrollChanged(object sender, EventArgs e)
        {
            Point offset = new Point(0, this.AllDayScrollValue());
            foreach (GroupGridPanel panel in this.s())
            {
                ((DayColumn)panel).a(offset);
            }
        }

        /// <summary>
        /// Each column's scroll panel position and the header are set to the same offset, so the
        /// time labels stay aligned with the slots.
        /// </summary>
        private void OnMainScrollChanged(object sender, EventArgs e)
        {
            Point offset = new Point(0, this.ScrollOffset());
            foreach (GroupGridPanel panel in this.s())
            {
                ((ScheduleSectionBase)panel).FindElementAt(offset);
            }
            this.ColumnHeader.a(offset);
        }
        /// <summary>
        /// Scrolls the main area when the pointer is within qd pixels of the scrollable rectangle's
        /// top or bottom edge, or above its top. Example with qd 10 and a top of 100: the pointer
        /// at Y 80 moves the target top to 80, so the offset grows by 20 and the bar value drops by
        /// 20.
        /// </summary>
        internal override bool AutoScrollOnMouse(MouseEventArgs e)
        {
            Rectangle scrollable = this.r().ScrollableRectangle;
            Rectangle target = scrollable;
            int threshold = this.qd;
            if (e.Y >= (target.Bottom - threshold))
            {
                target.Y += threshold;
            }
            if (e.Y < target.Y)
            {
                target.Y = e.Y;
            }
            else if (e.Y <= (target.Y + threshold))
            {
                target.Y -= threshold;
            }
            if (target != scrollable)
            {
                int delta = scrollable.Y - target.Y;
                if (delta != 0)
                {
                    // base.ScrollOffset is named because this class's one-argument ScrollOffset
                    // would set the all-day bar instead.
                    base.ScrollOffset(this.ScrollOffset() + delta);
                    this.UpdateItems();
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// Timed items scroll the first column to their start. All-day and multi-day items are
        /// handled only while the all-day bar is visible, and only for the first element e()
        /// returns that sits in a DayColumn.
        /// </summary>
        internal override void ScrollToAppointment(Appointment appointment)
        {
            if (!appointment.IsAllDayOrMultiDay)
            {
                this.s()[0].SetDisplayDate(appointment.Start);
                return;
            }
            if (this.allDayScrollBar.Visible)
            {
                List<AppointmentElement> elements = this.e(appointment);
                if (elements.Count > 0)
                {
                    DayColumn column = elements[0].GetParentOfType(typeof(DayColumn)) as DayColumn;
                    if (column != null)
                    {
                        column.a(elements[0]);
                    }
                }
            }
        }
        #endregion
        #endregion
        #endregion implementation
    }
}
