/*
 * Lays out one schedule group as a grid of cells. The constructor takes the calendar, theme and
 * group palette from the owning view, zeroes the two outer edge columns and, when the calendar is
 * grouped, builds a group header whose look depends on the tab style returned by the before-format
 * event. Derived panels supply layout, date display, selection and hit testing. This base class
 * keeps the group's list of appointment views and the Previous/Next navigation buttons, which show
 * only while that list is empty. CreateNavigationButtons must run first, because
 * UpdateNavigationButtons and LayoutNavigationButtons return early while the buttons are null.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Design;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using C1.C1Schedule;
using C1.Win.C1SuperTooltip;
using C1.Framework;

namespace C1.Win.C1Schedule.UI
{
    internal abstract class GroupGridPanel : C1.Framework.GridPanel
    {
        protected C1Schedule calendar;
        internal ScheduleView scheduleView;
        protected C1.C1Schedule.CalendarInfo calendarInfo;
        internal bool highlightDays;
        /// <summary>
        /// Every appointment view created for this group. GetAppointmentViews collects all the
        /// entries that match one appointment, so several entries may share the same appointment.
        /// </summary>
        protected List<AppointmentElement> appointmentViews = new List<AppointmentElement>();
        protected PrevNavigationElement previousElement;
        protected NextNavigationElement nextElement;
        /// <summary>
        /// Keyed by date. RefreshElements casts every value to AppointmentPanel, so only that
        /// subtype may be stored here.
        /// </summary>
        protected SortedList<DateTime, AppointmentElement2> elementsByDate;
        protected Palette palette;
        protected ScheduleTheme theme;
        protected Style groupHeaderStyle;
        protected GroupHeaderElement groupHeader;
        protected AppointmentLayoutManager layoutManager;
        protected ScheduleContentElement contentElement;
        private BaseObject owner;
        private ScheduleGroupItem groupItem;

        internal GroupGridPanel(ScheduleView view, int rowCount, int columnCount, ScheduleGroupItem item) : base(rowCount, columnCount)
        {
            // The group item and owner are set first because the header colors further down read
            // GetOwner().
            this.SetGroupItem(item);
            this.SetOwner(item.Owner);
            this.UniformColumnWidths = false;
            this.UniformRowHeights = false;
            this.scheduleView = view;
            this.calendar = this.scheduleView.q();
            this.calendarInfo = this.calendar.CalendarInfo;
            this.theme = this.scheduleView.p();
            // The palette is picked by the group item's PaletteColor, and its styles are updated
            // from the theme before any of them is read.
            this.palette = this.theme.Palettes[item.PaletteColor];
            this.palette.UpdateStyles(this.theme);
            this.highlightDays = this.theme.HighlightDayStatus;
            this.Style = new C1.Framework.Style();
            this.Style.BackColor = this.palette.MonthViewGridHeader.BackColor;
            // A panel with one row or none has no room for a header row. It keeps the default
            // column widths and builds no header.
            if (rowCount <= 1)
                return;
            // Both edge columns start at zero width. The header branches below widen both to the
            // same value, 3 or 1, and DistributeColumnWidths relies on their widths being equal.
            this.Columns[0].Width = this.Columns[columnCount - 1].Width = 0;
            // An ungrouped calendar gets no group header, so the edge columns stay at zero width.
            if (!this.calendar.IsGrouped)
                return;
            GroupTabStyle themeGroupTabStyle = this.theme.GroupTabStyle;
            if (themeGroupTabStyle == GroupTabStyle.Office2007)
            {
                // The owner's own color paints the header only when an owner exists, its color
                // passes the c.a test and it is not Transparent. Otherwise the palette's title
                // background and border are used.
                if (this.GetOwner() != null && !C1.C1Schedule.c.a(this.GetOwner().Color) && this.GetOwner().Color != Color.Transparent)
                    this.groupHeaderStyle = Palette.a(this.palette.CalendarTitle, this.GetOwner().Color, this.theme.Header.BackColor, this.GetOwner().Color);
                else
                    this.groupHeaderStyle = Palette.a(this.palette.CalendarTitle, this.palette.GetTitleBackground(), this.theme.Header.BackColor, this.palette.GetTitleBorder());
                // One corner gets radius 3 and only two borders are drawn, so the tab joins the
                // side strips that are added further down.
                this.groupHeaderStyle.Corners = new Corners(3, 0, 0, 0);
                this.groupHeaderStyle.Border = new Thickness(1, 1, 0, 0);
                this.groupHeaderStyle.GradientMode = GradientMode.Vertical;
                // A three-point blend with factors 0.8, 0.1 and 0 at positions 0, 0.5 and 1 of the
                // vertical gradient.
                this.groupHeaderStyle.GradientBlend = new System.Drawing.Drawing2D.Blend(3);
                this.groupHeaderStyle.GradientBlend.Positions = new float[3] { 0.0f, 0.5f, 1.0f };
                this.groupHeaderStyle.GradientBlend.Factors = new float[3] { 0.8f, 0.1f, 0.0f };
            }
            else
            {
                // The same owner-color rule as in the Office 2007 branch, but Color.Empty replaces
                // the theme header back color as the third argument.
                if (this.GetOwner() == null || C1.C1Schedule.c.a(this.GetOwner().Color) || this.GetOwner().Color == Color.Transparent)
                {
                    this.groupHeaderStyle = Palette.a(this.palette.CalendarTitle, this.palette.GetTitleBackground(), Color.Empty, this.palette.GetTitleBorder());
                }
                else
                {
                    this.groupHeaderStyle = Palette.a(this.palette.CalendarTitle, this.GetOwner().Color, Color.Empty, this.palette.GetTitleBorder());
                }

                // Office 2016 tabs use the navigation pane font and draw only two borders. Every
                // other style gets a one-pixel border on all sides.
                if (this.theme.GroupTabStyle == GroupTabStyle.Office2016)
                {
                    this.groupHeaderStyle.Font = this.theme.NavigationPane.Font;
                    this.groupHeaderStyle.Border = new Thickness(1, 1, 0, 0);
                }
                else
                {
                    this.groupHeaderStyle.Border = new Thickness(1);
                }
            }

            this.groupHeaderStyle.Padding = new Thickness(4);
            this.groupHeaderStyle.HorizontalAlignment = Alignment.Center;
            this.groupHeaderStyle.VerticalAlignment = Alignment.Top;
            Palette.a(this.groupHeaderStyle);
            // The hot style is a copy of the normal style. Its font is made bold only when a font
            // is set; otherwise it keeps the copied null font.
            this.groupHeaderStyle.Hot = this.groupHeaderStyle.Clone();
            if (this.groupHeaderStyle.Font != null)
                this.groupHeaderStyle.Hot.Font = new Font(this.groupHeaderStyle.Font, FontStyle.Bold);
            // The style and the tab style are passed to the calendar inside the event args and
            // read back from them, so a handler can replace either one. The layout below follows
            // the returned tab style, not the theme's.
            BeforeGroupHeaderFormatEventArgs groupHeaderFormatEventArgs = new BeforeGroupHeaderFormatEventArgs(GetGroupItem(), this.groupHeaderStyle, this.theme.GroupTabStyle);
            calendar.a(groupHeaderFormatEventArgs);
            this.groupHeaderStyle = groupHeaderFormatEventArgs.Style;
            // Office 2007: row 0 holds the header across all columns. Under the header, each edge
            // column gets an empty element that spans the remaining rows and draws only its outer
            // border, left on the left and right on the right, in 3-pixel strips.
            if (groupHeaderFormatEventArgs.GroupTabStyle == GroupTabStyle.Office2007)
            {
                Style style = groupHeaderStyle.Clone();
                style.Border = new Thickness(1, 0, 0, 0);
                style.Corners = new Corners(0);
                style.GradientMode = GradientMode.None;
                style.VerticalAlignment = Alignment.Stretch;
                this[1, 0].Element = new ValueElement(style, "");
                this[1, 0].RowSpan = rowCount - 1;
                Style style2 = style.Clone();
                style2.Corners = new Corners(0);
                style2.Border = new Thickness(0, 0, 1, 0);
                this[1, columnCount - 1].Element = new ValueElement(style2, "");
                this[1, columnCount - 1].RowSpan = rowCount - 1;
                this.groupHeader = new GroupHeaderElement(groupHeaderFormatEventArgs.Html, GetGroupItem(), this.groupHeaderStyle, this.theme.Header, groupHeaderFormatEventArgs.GroupTabStyle);
                this[0, 0].Element = groupHeader;
                this[0, 0].ColSpan = columnCount;
                this.Columns[0].Width = this.Columns[columnCount - 1].Width = 3;
            }
            else if (groupHeaderFormatEventArgs.GroupTabStyle == GroupTabStyle.Office2016)
            {
                this.groupHeader = new GroupHeaderElement(groupHeaderFormatEventArgs.Html, this.GetGroupItem(), this.groupHeaderStyle, this.theme.Header, groupHeaderFormatEventArgs.GroupTabStyle);
                this[0, 0].Element = groupHeader;
                this[0, 0].ColSpan = columnCount;
                this.Columns[0].Width = this.Columns[columnCount - 1].Width = 1;
            }
            else
            {
                this.groupHeader = new GroupHeaderElement(groupHeaderFormatEventArgs.Html, this.GetGroupItem(), this.groupHeaderStyle, this.theme.TimeRuler, groupHeaderFormatEventArgs.GroupTabStyle);
                this[0, 1].Element = groupHeader;
                this[0, 1].ColSpan = columnCount - 2;
            }
        }
      
        internal abstract void UpdateLayout();

        internal abstract void SetDisplayDate(DateTime date);
 
        /// <summary>
        /// Passes the view to the layout manager before dropping it from the list. RemoveView does
        /// the same and then also hands the view to the schedule view.
        /// </summary>
        protected virtual void RemoveAppointmentView(AppointmentElement view)
        {
            this.layoutManager.a(view);
            this.appointmentViews.Remove(view);
        }

        /// <summary>
        /// Calls c() on the view, then runs the derived UpdateLayout for the whole panel, not just
        /// for this view.
        /// </summary>
        internal virtual void RefreshAppointmentView(AppointmentElement view)
        {
            view.c();
            this.UpdateLayout();
        }

        internal abstract void UpdateSelectionState();

        internal abstract DateTime? GetCurrentDate();

        internal abstract Element GetElementAt(Point point);

        public C1.C1Schedule.BaseObject GetOwner()
        {
            return this.owner;
        }

        private void SetOwner(C1.C1Schedule.BaseObject value)
        {
            this.owner = value;
        }

        internal ScheduleGroupItem GetGroupItem()
        {
            return this.groupItem;
        }

        internal void SetGroupItem(ScheduleGroupItem value)
        {
            this.groupItem = value;
        }

        /// <summary>
        /// Compares references through object casts, so any == overload on Appointment is bypassed
        /// and only the same instance matches. Returns a new list sorted with
        /// AppointmentElement.ox, which is empty when nothing matches.
        /// </summary>
        internal List<AppointmentElement> GetAppointmentViews(C1.C1Schedule.Appointment appointment)
        {
            List<AppointmentElement> list = new List<AppointmentElement>();
            foreach (AppointmentElement current in this.appointmentViews)
            {
                if ((object)current.k() == (object)appointment)
                {
                    list.Add(current);
                }
            }
            list.Sort(new Comparison<AppointmentElement>(AppointmentElement.ox));
            return list;
        }

        /// <summary>
        /// Uses the same reference test as GetAppointmentViews and stops at the first match.
        /// </summary>
        protected bool ContainsAppointment(C1.C1Schedule.Appointment appointment)
        {
            foreach (AppointmentElement current in this.appointmentViews)
            {
                if ((object)appointment == (object)current.k())
                {
                    return true;
                }
            }
            return false;
        }

        internal abstract AppointmentElement CreateAppointmentView(C1.C1Schedule.Appointment appointment, DateTime start, DateTime end);

        internal void RemoveView(AppointmentElement view)
        {
            this.RemoveAppointmentView(view);
            this.scheduleView.a(view);
        }
        
        /// <summary>
        /// Empties only the list. Unlike RemoveAppointmentView it does not call the layout manager,
        /// and a later UpdateNavigationButtons call will show the buttons.
        /// </summary>
        internal void ClearAppointmentViews()
        {
            this.appointmentViews.Clear();
        }

        /// <summary>
        /// Calls q() on every date element, then passes value to the layout manager. The layout
        /// manager is reached even when elementsByDate is null, so it must already be set.
        /// </summary>
        internal virtual void RefreshElements(bool value)
        {
            if (this.elementsByDate != null)
            {
                // The Cast throws InvalidCastException if any stored element is not an
                // AppointmentPanel.
                foreach (AppointmentPanel current in ((IEnumerable<AppointmentElement2>)this.elementsByDate.Values).Cast<AppointmentPanel>())
                {
                    current.q();
                }
            }
            this.layoutManager.a(value);
        }

        /// <summary>
        /// Does nothing unless the theme shows navigation panels. In that case nextElement stays
        /// null and UpdateNavigationButtons returns at once.
        /// </summary>
        protected void CreateNavigationButtons()
        {
            if (this.theme.ShowNavigationPanels)
            {
                CultureInfo cultureInfo = this.calendarInfo.CultureInfo;
                C1.Framework.TextDirection textDirection = C1.Framework.TextDirection.Up;
                // Japanese, Chinese and Korean cultures, and right-to-left layouts, run the
                // vertical text downward. All others run it upward.
                if (cultureInfo.TwoLetterISOLanguageName == "ja" || cultureInfo.TwoLetterISOLanguageName == "zh" || cultureInfo.TwoLetterISOLanguageName == "ko" || base.RightToLeft)
                {
                    textDirection = C1.Framework.TextDirection.Down;
                }
                Style navigationPane = this.palette.NavigationPane;
                // In a right-to-left layout, previousElement, which is placed on the left, is
                // labeled Next and starts at DateTime.MaxValue. nextElement is labeled Previous
                // and starts at MinValue.
                if (base.RightToLeft)
                {
                    this.previousElement = new PrevNavigationElement(navigationPane, C1.Win.C1Schedule.Localization.Strings.NavigationElements["Next", cultureInfo], textDirection, DateTime.MaxValue);
                    this.nextElement = new NextNavigationElement(navigationPane, C1.Win.C1Schedule.Localization.Strings.NavigationElements["Previous", cultureInfo], textDirection, DateTime.MinValue);
                }
                else
                {
                    this.previousElement = new PrevNavigationElement(navigationPane, C1.Win.C1Schedule.Localization.Strings.NavigationElements["Previous", cultureInfo], textDirection, DateTime.MinValue);
                    this.nextElement = new NextNavigationElement(navigationPane, C1.Win.C1Schedule.Localization.Strings.NavigationElements["Next", cultureInfo], textDirection, DateTime.MaxValue);
                }

                // Right-to-left is already handled by the swap above, and both elements themselves
                // are set to left-to-right.
                this.previousElement.RightToLeft = this.nextElement.RightToLeft = false;

                this.scheduleView.Children.Add(this.previousElement);
                this.scheduleView.Children.Add(this.nextElement);
                using (Graphics graphics = Graphics.FromHwnd(this.scheduleView.r().Handle))
                {
                    // Set arrow width size
                    Size size = this.previousElement.Measure(navigationPane, graphics, "MM");
                    // The label runs vertically, so the button width comes from the measured
                    // height of "MM" plus the pane's vertical padding and border, plus 2. Both
                    // buttons get the same width.
                    this.nextElement.Width = (this.previousElement.Width = (int)(size.Height + navigationPane.Padding.Height + navigationPane.Border.Height) + 2);
                }
                this.UpdateNavigationButtons();
            }
        }

        internal void UpdateNavigationButtons()
        {
            // The buttons are null when CreateNavigationButtons skipped them, so there is nothing
            // to update.
            if (this.nextElement == null)
            {
                return;
            }
            // Both buttons are visible only while this group has no appointment views. Otherwise
            // they are hidden and no date search runs.
            this.nextElement.Visible = (this.previousElement.Visible = (this.appointmentViews.Count == 0));
            if (this.nextElement.Visible)
            {
                ScheduleViewModel model = this.scheduleView.qb;
                C1.C1Schedule.DateList dateList = model.e();
                // The forward search starts at the date list's next date after the view's n(). It
                // steps on until a date holds an appointment that IsGroupMember of this owner
                // under the calendar's GroupBy, or the date reaches DateTime.MaxValue.
                DateTime nextDate = dateList.GetNextDate(this.scheduleView.n());
                string groupBy = this.calendar.GroupBy;
                bool flag = false;
                while (nextDate < DateTime.MaxValue)
                {
                    foreach (C1.C1Schedule.Appointment current in model.c(nextDate).d())
                    {
                        if (current.IsGroupMember(this.GetOwner(), groupBy))
                        {
                            flag = true;
                            break;
                        }
                    }
                    if (flag)
                    {
                        break;
                    }
                    nextDate = dateList.GetNextDate(nextDate);
                }
                // The backward search mirrors the forward one, starting before the view's o() and
                // stopping at a matching date or at DateTime.MinValue.
                DateTime previousDate = dateList.GetPreviousDate(this.scheduleView.o());
                flag = false;
                while (previousDate > DateTime.MinValue)
                {
                    foreach (C1.C1Schedule.Appointment current2 in model.c(previousDate).d())
                    {
                        if (current2.IsGroupMember(this.GetOwner(), groupBy))
                        {
                            flag = true;
                            break;
                        }
                    }
                    if (flag)
                    {
                        break;
                    }
                    previousDate = dateList.GetPreviousDate(previousDate);
                }
                // A found date after CalendarInfo.LastDate becomes DateTime.MaxValue, and one
                // before FirstDate becomes MinValue. In right-to-left layouts the targets swap, so
                // the left button, labeled Next, gets the later date.
                if (base.RightToLeft)
                {
                    if (nextDate > this.calendarInfo.LastDate)
                    {
                        this.previousElement.a(DateTime.MaxValue);
                    }
                    else
                    {
                        this.previousElement.a(nextDate);
                    }
                    if (previousDate < this.calendarInfo.FirstDate)
                    {
                        this.nextElement.a(DateTime.MinValue);
                    }
                    else
                    {
                        this.nextElement.a(previousDate);
                    }
                }
                else
                {
                    if (nextDate > this.calendarInfo.LastDate)
                    {
                        this.nextElement.a(DateTime.MaxValue);
                    }
                    else
                    {
                        this.nextElement.a(nextDate);
                    }
                    if (previousDate < this.calendarInfo.FirstDate)
                    {
                        this.previousElement.a(DateTime.MinValue);
                    }
                    else
                    {
                        this.previousElement.a(previousDate);
                    }
                }
                this.LayoutNavigationButtons();
            }
        }

        /// <summary>
        /// Returns false and places nothing when the buttons are absent or hidden, or when the
        /// control height is zero. Each button is a third of the control height. For example, with
        /// height 600, scroll origin y 60 and no scrolling, the top is 60 + (600 - 60) / 3 = 240.
        /// </summary>
        internal virtual bool LayoutNavigationButtons()
        {
            Rectangle bounds = this.scheduleView.r().Bounds;
            int height = bounds.Height;
            if (this.previousElement == null || !this.previousElement.Visible || height == 0)
            {
                return false;
            }
            int y = this.scheduleView.GetScrollOrigin().Y;
            this.nextElement.Height = (this.previousElement.Height = height / 3);
            this.nextElement.Top = (this.previousElement.Top = y + (height - y) / 3 - this.scheduleView.r().ScrollPosition.Y);
            // Both positions add the left edge column width and the content offset, so Previous
            // sits at the content's left edge and Next sits flush with its right edge.
            this.nextElement.Left = this.Left + this.Columns[0].Width + this.contentElement.Left + this.contentElement.Width - this.nextElement.Width;
            this.previousElement.Left = this.Left + this.Columns[0].Width + this.contentElement.Left;
            return true;
        }
        
        /// <summary>
        /// Subtracts both edge columns from totalWidth using the left column's width twice. A fixed
        /// column gets fixedWidth, and the even spread then starts at index 2 instead of 1.
        /// Example: 9 columns, edge width 3 and totalWidth 710 leave 704 for 7 visible columns, so
        /// columns 1 to 6 get 100 and column 7 gets 104.
        /// </summary>
        internal void DistributeColumnWidths(int totalWidth, int fixedColumn, int fixedWidth)
        {
            int count = this.Columns.Count;
            totalWidth -= this.Columns[0].Width * 2;
            int num = 1;
            if (fixedColumn >= 0)
            {
                this.Columns[fixedColumn].Width = fixedWidth;
                totalWidth -= fixedWidth;
                num++;
            }
            int num2 = 0;
            for (int i = num; i < count - 1; i++)
            {
                if (((Element)this.Columns[i]).Visible)
                {
                    num2++;
                }
            }
            // Integer division. The remainder goes to the last visible column in the final loop.
            int num3 = totalWidth / num2;
            // Stops before count - 2. That column is sized by the next loop when it is visible.
            for (int j = num; j < count - 2; j++)
            {
                if (((Element)this.Columns[j]).Visible)
                {
                    this.Columns[j].Width = num3;
                }
            }
            // Walks back from the last inner column to the first visible one. It gives that column
            // totalWidth minus the share of the other visible columns, then stops.
            for (int k = count - 2; k >= num; k--)
            {
                if (((Element)this.Columns[k]).Visible)
                {
                    this.Columns[k].Width = totalWidth - (num2 - 1) * num3;
                    return;
                }
            }
        }
        
        /// <summary>
        /// The base version returns the width unchanged. Derived panels may override it.
        /// </summary>
        internal virtual int AdjustWidth(int width)
        {
            return width;
        }
        
        internal virtual void OnTimeOffsetChanged(TimeSpan offset)
        {
        }
        
        /// <summary>
        /// Calls a() on the header only when one was built. An unselected group item also reruns
        /// the derived UpdateSelectionState.
        /// </summary>
        internal void UpdateGroupHeader()
        {
            if (this.groupHeader != null)
            {
                this.groupHeader.a();
            }
            if (!this.GetGroupItem().IsSelected)
            {
                this.UpdateSelectionState();
            }
        }
        
        /// <summary>
        /// Requires groupHeader, which the constructor builds only for grouped calendars with more
        /// than one row. Otherwise the dereference throws.
        /// </summary>
        internal Size MeasureGroupHeader(Graphics graphics)
        {
            this.groupHeader.Layout(graphics);
            return this.groupHeader.Size;
        }

        /// <summary>
        /// Hit-tests the content element and walks up the parent chain. Returns the nearest
        /// AppointmentElement2 or DayTitleElement, or null when the point is inside neither.
        /// </summary>
        protected Element FindElementAt(Point point)
        {
            for (Element element = this.contentElement.HitTest(point); element != null; element = element.Parent)
            {
                if (element is AppointmentElement2 || element is DayTitleElement)
                {
                    return element;
                }
            }
            return null;
        }
    }
}
