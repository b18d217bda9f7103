/*
 * Base panel for one group's day columns: appointment slots in a ScrollablePanel, with an
 * ItemsByStart list, sorted by slot start, for time-based lookup and scrolling. Mouse down and up
 * are hit-tested through the owning view and passed to the abstract item handlers. The view's a4()
 * value is kept from construction, so TimelineViewBase.ApplySettings can tell when it changes.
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
    /// Panel showing one group's slots over a list of dates.
    /// </summary>
    internal abstract class ScheduleSectionBase : GroupGridPanel
    {
        #region fields
        protected IList<DateTime> Dates;
        #endregion fields

        #region implementation
        internal List<ae> ViewAppointments = new List<ae>();
        /// <summary>
        /// One slot item per start time; keys stay in ascending order, which the time lookups and
        /// GetGroupItem depend on.
        /// </summary>
        protected SortedList<DateTime, AppointmentElement2> ItemsByStart = new SortedList<DateTime, AppointmentElement2>();
        protected ColumnHeaderPanel HeaderPanel;
        protected ScrollablePanel ScrollPanel = new ScrollablePanel();
        /// <summary>
        /// Kept from view.a4() at construction; TimelineViewBase.ApplySettings compares it with the
        /// current value to decide whether to remember the first visible time.
        /// </summary>
        private TimeSpan viewTimeOffset;
        internal ScheduleSectionBase(ScheduleView view, IList<DateTime> dates, ColumnHeaderPanel header, ScheduleGroupItem groupItem, int columns, int rows) : base(view, columns, rows, groupItem)
        {
            this.viewTimeOffset = view.a4();
            this.HeaderPanel = header;
            this.Dates = dates;
            base.Focusable = true;
            base.HitTestable = true;
            base.ShowFocusRectangle = false;
        }
        internal TimeSpan GetOwner()
        {
            return this.viewTimeOffset;
        }
      
        /// <summary>
        /// item is null when the hit is not an AppointmentElement2; the handler runs before the
        /// base mouse-down logic.
        /// </summary>
        public override void OnMouseDown(MouseEventArgs e)
        {
            Point loc = e.Location;
            AppointmentElement2 item = this.scheduleView.HitTest(loc) as AppointmentElement2;
            this.OnItemMouseDown(item, e.Button);
            base.OnMouseDown(e);
        }

        public override void OnMouseUp(MouseEventArgs e)
        {
            // Only a left-button release in a selected group, over this same panel, reaches
            // OnItemMouseUp. The base handler runs in all cases.
            if ((e.Button == MouseButtons.Left) && base.GetGroupItem().IsSelected)
            {
                Point loc = e.Location;
                GroupGridPanel panel = this.scheduleView.d(loc);
                if ((panel != null) && (panel == this))
                {
                    AppointmentElement2 item = this.scheduleView.HitTest(loc) as AppointmentElement2;
                    this.OnItemMouseUp(item, e.Button);
                }
            }
            base.OnMouseUp(e);
        }

        internal abstract void SelectAt(DateTime date, bool select);
        internal abstract void OnItemMouseDown(AppointmentElement2 item, MouseButtons button);
        internal abstract void OnItemMouseUp(AppointmentElement2 item, MouseButtons button);
        /// <summary>
        /// Filters only while HeaderPanel.d() is true. With StartDayTime 08:00 and EndDayTime
        /// 18:00, items ending by 08:00 or starting at or after 18:00 on that day are hidden. When
        /// the start time is not before the end time, an item is hidden only if it starts and ends
        /// on that day, ends before StartDayTime and starts at or after EndDayTime.
        /// </summary>
        protected virtual bool IsVisibleOnDay(Appointment appointment, DateTime day)
        {
            if (this.HeaderPanel.d())
            {
                if (this.calendarInfo.StartDayTime < this.calendarInfo.EndDayTime)
                {
                    if ((appointment.End.Date == day && appointment.End.TimeOfDay <= this.calendarInfo.StartDayTime)
                        || (appointment.Start.Date == day && appointment.Start.TimeOfDay >= this.calendarInfo.EndDayTime))
                    {
                        return false;
                    }
                }
                else if (appointment.End.Date == day)
                {
                    if (appointment.End.TimeOfDay < this.calendarInfo.StartDayTime)
                    {
                        if (appointment.Start.Date == day)
                        {
                            if (appointment.Start.TimeOfDay >= this.calendarInfo.EndDayTime)
                            {
                                return false;
                            }
                        }
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// Returns the latest slot start; ItemsByStart must not be empty, or the index -1 throws.
        /// </summary>
        internal DateTime GetGroupItem()
        {
            return this.ItemsByStart.Keys[this.ItemsByStart.Count - 1];
        }
        /// <summary>
        /// Returns the h() value of the last entry in ViewAppointments, or null when there are
        /// none.
        /// </summary>
        internal override DateTime? GetCurrentDate()
        {
            if (this.ViewAppointments.Count > 0)
            {
                return new DateTime?(this.ViewAppointments[this.ViewAppointments.Count - 1].h());
            }
            return null;
        }
        /// <summary>
        /// Empties the list front first, calling m(false) on each entry before removing it.
        /// </summary>
        internal void ClearAppointmentViews()
        {
            while (this.ViewAppointments.Count > 0)
            {
                this.ViewAppointments[0].m(false);
                this.ViewAppointments.RemoveAt(0);
            }
        }
        /// <summary>
        /// Returns the scroll panel width; TimelineViewBase.ScrollToStart uses it for right-to-left
        /// horizontal scrolling.
        /// </summary>
        internal int CreateNavigationButtons()
        {
            return this.ScrollPanel.Width;
        }
        #region Scrolling
        #region Non-interface
        internal Rectangle GetBoundsAt(TimeSpan time)
        {
            AppointmentElement2 item = this.FindItemAtTime(time);
            if (item != null)
            {
                return item.GetBounds(this.ScrollPanel);
            }
            return Rectangle.Empty;
        }
        /// <summary>
        /// Matches on time of day only, so the first key, in ascending order, whose range of one
        /// TimeScale holds the time wins; with several dates that is the earliest date. Example:
        /// with 30-minute slots, 09:40 finds the 09:30 slot.
        /// </summary>
        internal virtual AppointmentElement2 FindItemAtTime(TimeSpan time)
        {
            TimeSpan scale = this.calendarInfo.TimeScale;
            foreach (DateTime key in this.ItemsByStart.Keys)
            {
                TimeSpan keyTime = key.TimeOfDay;
                if ((time >= keyTime) && (time < keyTime.Add(scale)))
                {
                    return this.ItemsByStart[key];
                }
            }
            return null;
        }
        /// <summary>
        /// Same as FindItemAtTime but compares the full date and time.
        /// </summary>
        internal virtual AppointmentElement2 FindItemAt(DateTime date)
        {
            TimeSpan scale = this.calendarInfo.TimeScale;
            foreach (DateTime key in this.ItemsByStart.Keys)
            {
                if ((date >= key) && (date < key.Add(scale)))
                {
                    return this.ItemsByStart[key];
                }
            }
            return null;
        }
        /// <summary>
        /// A dirty panel with a host is laid out first so its items have current bounds. Then the
        /// slot holding the date is scrolled into view; nothing happens when no slot matches.
        /// </summary>
        internal override void SetDisplayDate(DateTime date)
        {
            if (base.IsDirty && (base.HostControl != null))
            {
                this.Layout();
            }
            TimeSpan scale = this.calendarInfo.TimeScale;
            foreach (DateTime key in this.ItemsByStart.Keys)
            {
                if ((date >= key) && (date < key.Add(scale)))
                {
                    this.ScrollPanel.ScrollIntoView(this.ItemsByStart[key]);
                    return;
                }
            }
        }
        /// <summary>
        /// When no slot matches, Rectangle.Empty is passed to ScrollIntoView.
        /// </summary>
        internal override void OnTimeOffsetChanged(TimeSpan time)
        {
            Rectangle bounds = this.GetBoundsAt(time);
            this.ScrollPanel.ScrollIntoView(bounds);
        }
        /// <summary>
        /// Sets the scroll panel position directly; DayOrWeekView's main scroll handler uses it to
        /// move each column.
        /// </summary>
        internal void FindElementAt(Point position)
        {
            this.ScrollPanel.ScrollPosition = position;
        }
        #endregion
        #region Interface
        /// <summary>
        /// Content size of the scroll panel; TimelineViewBase.ColumnSize reads it from column 0.
        /// </summary>
        public Size UpdateNavigationButtons()
        {
            return this.ScrollPanel.ContentElement.Size;
        }
        /// <summary>
        /// Content bounds of the scroll panel; TimelineViewBase.ColumnBounds reads them from column
        /// 0.
        /// </summary>
        public Rectangle UpdateGroupHeader()
        {
            return this.ScrollPanel.ContentBounds;
        }
        #endregion
        #endregion
        #endregion implementation
    }
}
