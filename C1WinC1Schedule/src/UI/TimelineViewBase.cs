/*
 * Shared base for the timeline-style views: holds the column header, the main scroll bar, the
 * compressed flag and the state for a one-time initial scroll. NavigateTo and SetDates fill qc
 * through BuildDates or LoadDates, then call RebuildLayout, which re-arms the pending scroll.
 * ScrollToStart, called after layout, uses that state in order: first a remembered time that
 * ApplySettings recorded, then the first visible appointment, and then the FirstVisibleTime
 * setting the first time only.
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

    internal abstract class TimelineViewBase : ScheduleView
    {
        #region fields
        internal ColumnHeaderPanel ColumnHeader;
        private bool isCompressed;
        protected ScrollBarElement MainScrollBar;
        /// <summary>
        /// True until ScrollToStart has applied an initial scroll; each RebuildLayout sets it
        /// again.
        /// </summary>
        private bool scrollPending = true;
        /// <summary>
        /// DateTime.MinValue means there is no remembered time to restore.
        /// </summary>
        private DateTime restoreTime = System.DateTime.MinValue;
        /// <summary>
        /// Set once the FirstVisibleTime scroll has been applied; later rebuilds then skip it.
        /// </summary>
        private bool firstTimeApplied;
        #endregion fields

        #region implementation
        internal TimelineViewBase(ScheduleControl control, ScheduleViewModel model) : base(control, model)
        {
            // The control's own scroll bars are turned off; these views scroll through their
            // ScrollBarElement bars.
            control.ScrollBars = ScrollBars.None;
            this.isCompressed = control.n();
        }
        internal bool IsCompressed()
        {
            return this.isCompressed;
        }
        /// <summary>
        /// The dates are rebuilt as well, since BuildDates and ViewEnd depend on the compressed
        /// flag.
        /// </summary>
        internal void IsCompressed(bool value)
        {
            if (this.isCompressed != value)
            {
                this.isCompressed = value;
                this.RebuildLayout(true);
            }
        }
        #region Scrolling
        #region Non-interface
        /// <summary>
        /// Offsets are negated bar values: a bar value of 120 is an offset of -120.
        /// </summary>
        public int ScrollOffset()
        {
            return -this.MainScrollBar.Value;
        }
        public void ScrollOffset(int value)
        {
            this.MainScrollBar.Value = -value;
        }
        // return size of the content element of column 0
        public Size ColumnSize()
        {
            Size sz = ((ScheduleSectionBase)this.s()[0]).UpdateNavigationButtons();
            // DayOrWeekView takes the view's content width and the column content height; other
            // views take the column content width and the view's content height.
            if (this is DayOrWeekView)
            {
                return new Size(this.ContentBounds.Width, sz.Height);
            }
            return new Size(sz.Width, this.ContentBounds.Height);
        }
        // return bounds of the content element of column 0 
		public Rectangle ColumnBounds()
        {
            Rectangle rct = ((ScheduleSectionBase)this.s()[0]).UpdateGroupHeader();
            // Same split as ColumnSize: DayOrWeekView keeps the view width, other views keep the
            // view height.
            if (this is DayOrWeekView)
            {
                return new Rectangle(rct.X, rct.Y, this.ContentBounds.Width, rct.Height);
            }
            return new Rectangle(rct.X, rct.Y, rct.Width, this.ContentBounds.Height);
        }
        #endregion
        #endregion

        /// <summary>
        /// Returns early while there are no columns or the first has no height; scrollPending stays
        /// set, so a later layout tries again.
        /// </summary>
        protected void ScrollToStart()
        {
            if (this.s().Count == 0 || this.s()[0].Bounds.Height <= 0)
            {
                return;
            }
            // Views of type df are treated as horizontal, which also lets all-day and multi-day
            // appointments serve as the scroll target.
            bool horizontal = this is df;
            if (this.scrollPending)
            {
                if (this.restoreTime != DateTime.MinValue)
                {
                    this.s()[0].SetDisplayDate(ViewEnd().AddMinutes(-1));
                    this.s()[0].SetDisplayDate(this.restoreTime);
                    
                    this.restoreTime = DateTime.MinValue;
                    this.scrollPending = false;
                    return;
                }
                // scrollPending stays true here only while FirstVisibleTime has not been applied,
                // so the fallback below can still run.
                this.scrollPending = !this.firstTimeApplied;
                if (this.q().Settings.AutoScrollToFirstAppointment && this.pz.Count > 0)
                {
                    // Sorted with AppointmentElement.ox so the first visible match in this order
                    // becomes the scroll target.
                    this.pz.Sort(new Comparison<AppointmentElement>(AppointmentElement.ox));
                    foreach (AppointmentElement element in this.pz)
                    {
                        if (element.Visible)
                        {
                            if (horizontal || (!element.k().IsAllDayOrMultiDay))
                            {
                                this.s()[0].SetDisplayDate(element.k().Start);
                                this.scrollPending = false;
                                return;
                            }
                        }
                    }
                }
            }
            if (!this.firstTimeApplied && this.scrollPending)
            {
                this.scrollPending = false;
                if (this.q().Settings.FirstVisibleTime.TotalMinutes > 0)
                {
                    Rectangle bounds = ((ScheduleSectionBase)this.s()[0]).GetBoundsAt(this.q().Settings.FirstVisibleTime);
                    if (horizontal)
                    {
                        if (this.RightToLeft)
                        {
                            // Example: panel width 1000 and slot bounds at left 300, width 50 give
                            // an offset of -650, that is, a bar value of 650.
                            this.ScrollOffset(-((ScheduleSectionBase)this.s()[0]).CreateNavigationButtons() + bounds.Left + bounds.Width);
                        }
                        else
                        {
                            this.ScrollOffset(-bounds.Left);
                        }
                    }
                    else
                    {
                        this.ScrollOffset(-bounds.Top);
                    }
                    this.firstTimeApplied = true;
                    return;
                }
                base.a((DateTime?)null);
            }
        }

        /// <summary>
        /// Keeps the time-stripped dates within px.FirstDate to px.LastDate, in input order, and
        /// keeps duplicates. For DayOrWeekView with a4() under one day, it stops once au() reaches
        /// 14. If nothing is kept, px.LastDate is used, and the list is sorted before qc[0] goes to
        /// base.a.
        /// </summary>
        protected void LoadDates(DateTime[] dates)
        {
            this.qc = new List<DateTime>();
            foreach(var d in dates)
            {
                DateTime date = d.Date;
                if (date >= this.px.FirstDate && date <= this.px.LastDate)
                {
                    this.qc.Add(date);
                    if (this.au() >= 14)
                    {
                        if (a4().TotalDays < 1 && this is DayOrWeekView)
                            break;
                    }
                }
            }
            if (this.au() == 0)
                this.qc.Add(px.LastDate);

            this.qc.Sort();
            base.a(qc[0]);
        }
        internal virtual void ApplyStyles()
        {
            this.r().j().ApplyScrollBarElementStyles(this.MainScrollBar, true);
        }
        /// <summary>
        /// Re-arms the initial scroll, so the next layout's ScrollToStart runs for the new columns.
        /// </summary>
        internal override void RebuildLayout(bool rebuildDates)
        {
            base.RebuildLayout(rebuildDates);
            this.scrollPending = true;
        }
        internal override void UpdateItems()
        {
            // DayOrWeekView adds a navigation-button pass for each panel after this.
            this.ColumnHeader.a7();
        }

        internal override void SetDates(DateTime[] dates)
        {
            this.LoadDates(dates);
            this.RebuildLayout(false);
        }
        /// <summary>
        /// Rebuilds the dates around the date. With select set and the date shown, each section of
        /// a selected group selects it at the time of day of its first ViewAppointments entry, or
        /// at midnight when it has none.
        /// </summary>
        internal override void NavigateTo(DateTime date, bool select)
        {
            date = date.Date;
            base.a(date);
            this.RebuildLayout(true);
            if (select && this.qc.Contains(date))
            {
                foreach (ScheduleSectionBase section in this.s())
                {
                    if (((GroupGridPanel)section).GetGroupItem().IsSelected)
                    {
                        if (section.ViewAppointments.Count > 0)
                            date = date.Add(section.ViewAppointments[0].h().TimeOfDay);
                        section.SelectAt(date, true);
                    }
                }
            }
        }
        protected abstract void BuildDates(DateTime date);
        #region Layout and paint
        #region Internal methods
        internal abstract bool AutoScrollOnMouse(MouseEventArgs e);
        #endregion
        #region Private methods
        /// <summary>
        /// Called at the start of a rebuild, before the panels are replaced. If the first section's
        /// stored a4() value differs from the current one and the view has height, the first
        /// visible time is kept for ScrollToStart. The background color and right-to-left flag are
        /// then taken from the control.
        /// </summary>
        protected void ApplySettings()
        {
            if (this.s().Count > 0)
            {
                if (!((ScheduleSectionBase)this.s()[0]).GetOwner().Equals(this.a4()))
                {
                    if (base.Bounds.Height > 0)
                    {
                        this.restoreTime = this.GetFirstVisibleTime();
                    }
                }
            }
            base.Style.BackColor = this.q().BackColor;
            base.RightToLeft = (this.r().RightToLeft == RightToLeft.Yes);
        }

        /// <summary>
        /// Probes 5 pixels inside the first section's top-left corner, shifted down by the scroll
        /// origin so the probe lands in the slot area, and returns that item's h(). Falls back to
        /// o() when nothing is found or the section has no size.
        /// </summary>
        private DateTime GetFirstVisibleTime()
        {
            GroupGridPanel section = this.s()[0];
            if (section != null)
            {
                Rectangle bounds = section.GetBounds(this);
                if ((bounds.Width > 0) && (bounds.Height > 0))
                {
                    bounds.Offset(this.GetScrollOrigin());
                    AppointmentElement2 item = section.GetElementAt(new Point(bounds.Left + 5, bounds.Top + 5)) as AppointmentElement2;
                    if (item != null)
                    {
                        return item.h();
                    }
                }
            }
            return this.o();
        }
        #endregion Private methods
        #endregion Layout and paint
        #endregion implementation
    }
}
