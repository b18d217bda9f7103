/*
 * Builds a schedule control from a title panel docked above a schedule view, both wired to one
 * data storage that holds appointments, reminders, calendar settings and lookup lists. Storage
 * events are caught here, reflected into the view (selection cleanup, the location list, redraws)
 * and raised again as the control's public events; reminder and system-time notifications are
 * first marshalled onto the UI thread. Selection state lives in this class: the chosen dates, the
 * selected time interval, the selected appointments and the selected group item. The view reads
 * and updates that state through internal members. Grouping splits appointments by category,
 * contact, owner or resource into pages of group items. Batch changes go through
 * BeginUpdate/EndUpdate or ISupportInitialize, which hold back refreshes until the end, when
 * groups, recurrence data and locations are rebuilt once.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using C1.C1Schedule;
using C1.Framework;
using C1.Win.C1Schedule.Forms;
using C1.Win.C1Schedule.Localization;

namespace C1.Win.C1Schedule
{
	/// <summary>
	/// Represents the fully-functional Outlook-style schedule.
	/// </summary>
	[ToolboxBitmap(typeof(C1Schedule), "C1Schedule.png")]
	[LicenseProvider(typeof(LicenseProvider))]
	[Designer(typeof(C1.Win.C1Schedule.Design.C1ScheduleDesigner))]
	[C1Description("C1Schedule", "Represents a fully-functional Outlook-style schedule.")]
	[ToolboxItem(true)]
	[Docking(DockingBehavior.Ask)]
	public class C1Schedule : UserControl, ISite, IServiceProvider, ISupportInitialize, C1.Win.C1Themes.Shared.IC1ThemeControl
	{
		/// <summary>
		/// Names of every item this control can add to the context menu. DisposeContextMenu removes
		/// items by these keys, so a menu supplied by the host keeps its own entries. The numeric
		/// names are time-scale choices in minutes, which ContextMenuItemClicked parses back.
		/// </summary>
		private static readonly string[] s_cMenuItems = new string[]
		{
			"NewRecurringAppointment",
			"NewRecurringEvent",
			"NewAppointment",
			"NewEvent",
			"1440",
			"120",
			"60",
			"30",
			"20",
			"15",
			"10",
			"6",
			"5",
			"GoToThisDate",
			"Today",
			"Next7Days",
			"GoToDate",
			"BackgroundColor",
			"Import",
			"Export",
			"Open",
			"SaveAs",
			"ShowTimeAs",
			"Label",
			"Remove",
			"Categories",
			"Contacts",
			"Resources",
			"Print",
			"PrintPreview"
		};

		/// <summary>
		/// The only values GroupBy accepts; the empty string turns grouping off. A null value is
		/// not in the list, so it is rejected too.
		/// </summary>
		private static List<string> sRequiredFields = new List<string>(new string[] {"Category", "Contact", "Owner", "Resource", string.Empty});

		#region fields and constructor
		/// <summary>
		/// The schedule view that fills the client area; it draws appointments and reads selection
		/// state back from this control.
		/// </summary>
		private ScheduleControl _view;
		/// <summary>
		/// Title panel docked at the top; ShowTitle toggles its visibility, and many state changes
		/// repaint it.
		/// </summary>
		private TitlePanel _header;
		/// <summary>
		/// Last font seen, kept so OnFontChanged can scale the theme font from the old size to the
		/// new one.
		/// </summary>
		private Font _font;
		/// <summary>
		/// Holds the visual style choice; the theme in _theme is rebuilt from it whenever the style
		/// changes.
		/// </summary>
		private StyleHolder<UI.VisualStyle> _visibleVisualStyle;
		private UI.ScheduleTheme _theme;
		private bool _showWorkTimeOnly;
		private bool _showAllDayArea = true;
		private bool _showWeekends = true;
		private bool _appointmentStatus = true;
		private WeekTabFormat _weekTabFormat;

		/// <summary>
		/// Distinct non-empty appointment locations gathered by AddLocation; entries are only ever
		/// added here, never removed.
		/// </summary>
		private List<string> _locations = new List<string>();

		private bool _contextMenu;
		private ReminderForm _reminderForm;
		private bool _reminders;

		private AppointmentCollection _appointments;
		private ReminderCollection _reminderList;
		/// <summary>
		/// Sorted dates with duplicates dropped, kept in step with the view by OnSelectionChanged.
		/// </summary>
		internal List<DateTime> _selectedDates;
		/// <summary>
		/// One end of the selection. It may lie after or before _selectionEnd, and
		/// SelectedIntervalChange puts the two in order into _selectedInterval.
		/// </summary>
		private DateTime _currentDate;
		private DateTime _selectionEnd;
		private bool _largeControl;
		private ToolStripDropDownMenu _submenu;
		private ToolStripDropDownMenu _submenu2;
		/// <summary>
		/// -1 is the starting value for this and the next three layout sizes; their setters only
		/// store the value and repaint.
		/// </summary>
		private int _appointmentHeight = -1;
		private int _minAppointmentWidth = -1;
		private int _minSlotWidth = -1;
		private int _minDaySlotWidth = -1;
		/// <summary>
		/// Backs ShowTitle; true means the title panel is shown.
		/// </summary>
		private bool _hideHeaderLabel = true;
		/// <summary>
		/// Set by BeginUpdate and cleared by EndUpdate. While it is set, storage events skip view
		/// updates and Refresh draws nothing. It is a flag, not a counter, so one EndUpdate ends
		/// any number of nested BeginUpdate calls.
		/// </summary>
		internal bool _initializing;
		/// <summary>
		/// True once a non-null Cursor has been assigned; OverrideCursor then pushes that cursor to
		/// a given child control.
		/// </summary>
		private bool _useControlCursor;
		/// <summary>
		/// Starts true so that a control built in code works without ISupportInitialize; BeginInit
		/// clears it until EndInit.
		/// </summary>
		private bool _initialized = true;
		/// <summary>
		/// Guards the one-time part of EndInit, such as subscribing to storage events, so later
		/// EndInit calls do not attach handlers twice.
		/// </summary>
		private bool _initDone;
		/// <summary>
		/// Cleared during batch removals so that RemoveChildAppointments does not raise
		/// SelectedAppointmentsChanged once per item; the batch raises one event at the end.
		/// </summary>
		private bool _fireChangedEvent = true;
		/// <summary>
		/// The strip created by the constructor. DisposeContextMenu compares against it to tell the
		/// built-in menu from one supplied by the host.
		/// </summary>
		private System.Windows.Forms.ContextMenuStrip _cMenu;
		private AppointmentList _selectedAppointments;
		private TimeInterval _selectedInterval;
		private C1.C1Schedule.Printing.PrintInfo _printInfo;
		private C1ScheduleStorage _schedule;
		private IContainer components;
		private bool _initedWithTheme;
		/// <summary>
		/// License validation result shared by all instances; once it is set, later constructors
		/// skip validation.
		/// </summary>
		private static object _providerInfo;

		#region Events
		#region BoldedDatesChanged
		/// <summary>
		/// Fires whenever BoldedDates property is changed.
		/// </summary>
		internal event EventHandler BoldedDatesChanged;

		/// <summary>
		/// The BoldedDatesChanged event occurs when BoldedDates property is changed.
		/// </summary>
		private void OnBoldedDatesChanged()
		{
			// Raised only outside batch initialization and update mode, so a bulk change to the
			// bolded dates does not notify once per change.
			if (_initialized && !_initializing && BoldedDatesChanged != null)
			{
				BoldedDatesChanged(this, null);
			}
		}
		#endregion

		#region BeforeViewChange
		/// <summary>
		/// Fires when the view type is changing.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeViewChange", "Fired before the view type is changed.")]
		public event EventHandler<BeforeViewChangeEventArgs> BeforeViewChange;

		/// <summary>
		/// Raises the BeforeViewChange event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeViewChange(BeforeViewChangeEventArgs e)
		{
			if (BeforeViewChange != null)
			{
				BeforeViewChange(this, e);
			}
		}
		#endregion

		#region BeforeAppointmentTooltipShow
		/// <summary>
		/// Fires before appointment tooltip is shown.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeAppointmentTooltipShow", "Fired before the appointment tooltip is shown.")]
		public event EventHandler<BeforeAppointmentTooltipShowEventArgs> BeforeAppointmentTooltipShow;

		/// <summary>
		/// Raises the BeforeAppointmentTooltipShow event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeAppointmentTooltipShow(BeforeAppointmentTooltipShowEventArgs e)
		{
			if (BeforeAppointmentTooltipShow != null)
			{
				BeforeAppointmentTooltipShow(this, e);
			}
		}
		#endregion

		#region BeforeAppointmentFormat
		/// <summary>
		/// Fired before the appointment content is formatted.
		/// </summary>
		[C1Description("BeforeAppointmentFormat", "Fired before the appointment content is formatted.")]
		[C1Category("UI")]
		public event EventHandler<BeforeAppointmentFormatEventArgs> BeforeAppointmentFormat;
		/// <summary>
		/// Raises the BeforeAppointmentFormat event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeAppointmentFormat(BeforeAppointmentFormatEventArgs e)
		{
			// Appointments in an edit session (IsEdit) are formatted without raising the event to
			// handlers.
			if (e.Appointment.IsEdit)
			{
				return;
			}

			if (BeforeAppointmentFormat != null)
			{
				BeforeAppointmentFormat(this, e);
			}
		}
		#endregion

		#region BeforeTimeFormat
		/// <summary>
		/// Fires before the time interval is formatted.
		/// </summary>
		[C1Description("BeforeTimeFormat", "Fired before the time interval is formatted.")]
		[C1Category("UI")]
		public event EventHandler<BeforeTimeFormatEventArgs> BeforeTimeFormat;

		/// <summary>
		/// Raises the BeforeTimeFormat event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeTimeFormat(BeforeTimeFormatEventArgs e)
		{
			if (BeforeTimeFormat != null)
			{
				BeforeTimeFormat(this, e);
			}
		}
		#endregion

		#region BeforeGroupHeaderFormat
		/// <summary>
		/// Fires before the group header is formatted.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeGroupHeaderFormat", "Fired before the group header is formatted.")]
		public event EventHandler<BeforeGroupHeaderFormatEventArgs> BeforeGroupHeaderFormat;

		/// <summary>
		/// Fires before the group header is formatted.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeGroupHeaderFormat(BeforeGroupHeaderFormatEventArgs e)
		{
			if (BeforeGroupHeaderFormat != null)
			{
				BeforeGroupHeaderFormat(this, e);
			}
		}
		#endregion

		#region AppointmentLinkClicked
		/// <summary>
		/// Fires when user clicks hyperlink within the appointment element.
		/// </summary>
		[C1Category("UI")]
		[C1Description("AppointmentLinkClicked", "Fired when user clicks hyperlink within the appointment element.")]
		public event EventHandler<AppointmentLinkClickedEventArgs> AppointmentLinkClicked;

		/// <summary>
		/// Raises the AppointmentLinkClicked event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnAppointmentLinkClicked(AppointmentLinkClickedEventArgs e)
		{
			if (AppointmentLinkClicked != null)
			{
				AppointmentLinkClicked(this, e);
			}
		}
		#endregion

		#region BeforeContextMenuShow
		/// <summary>
		/// Fires before the context menu is shown.
		/// </summary>
		[C1Description("BeforeContextMenuShow", "Fired before the context menu is shown.")]
		[C1Category("UI")]
		public event EventHandler<BeforeContextMenuShowEventArgs> BeforeContextMenuShow;

		/// <summary>
		/// Raises the BeforeContextMenuShow event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeContextMenuShow(BeforeContextMenuShowEventArgs e)
		{
			if (BeforeContextMenuShow != null)
			{
				BeforeContextMenuShow(this, e);
			}
		}
		#endregion

		#region SelectionChanged
		/// <summary>
		/// Fires when the range of visible days is changed.
		/// </summary>
		[C1Category("Selection")]
		[C1Description("SelectionChanged", "Fired when the range of visible days is changed.")]
		public event EventHandler<SelectionChangedEventArgs> SelectionChanged;

		/// <summary>
		/// Raises the SelectionChanged event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnSelectionChanged(SelectionChangedEventArgs e)
		{
			// The event fires only when the stored date set actually changes; the header is
			// refreshed either way.
			bool fireSelectionChanged = false;
			// A null or empty selection clears the list, and the event fires only if something had
			// been selected before.
			if (e.Selection == null || e.Selection.Length == 0)
			{
				fireSelectionChanged = _selectedDates.Count > 0;
				_selectedDates.Clear();
			}
			else
			{
				// Copy and sort, so the caller's array is not reordered and duplicates end up next
				// to each other.
				List<DateTime> tmp = new List<DateTime>(e.Selection);
				tmp.Sort();
				// A different count means the set changed, so it is rebuilt with consecutive
				// duplicates dropped. Example: a selection of D3, D1, D1 sorts to D1, D1, D3 and
				// is stored as D1, D3.
				if (_selectedDates.Count != tmp.Count)
				{
					fireSelectionChanged = true;
					_selectedDates.Clear();
					_selectedDates.Add(tmp[0]);
					for (int i = 1; i < tmp.Count; i++ )
					{
						if (_selectedDates[_selectedDates.Count - 1] != tmp[i])
						{
							_selectedDates.Add(tmp[i]);
						}
					}
				}
				else
				{
					// Same count: compare position by position against the date part of each new
					// value, and overwrite only the entries that differ.
					_selectedDates.Sort();
					for(int i = _selectedDates.Count - 1; i >= 0; i--)
					{
						if (_selectedDates[i] != tmp[i].Date)
						{
							_selectedDates[i] = tmp[i].Date;
							fireSelectionChanged = true;
						}
					}
				}
			}

			if (fireSelectionChanged && SelectionChanged != null)
			{
				SelectionChanged(this, e);
			}

			_header.Refresh();
		}
		#endregion

		#region SelectedIntervalChanged
		/// <summary>
		/// Fires when selected time interval is changed.
		/// </summary>
		[C1Category("Selection")]
		[C1Description("SelectedIntervalChanged", "Fired when selected time interval is changed.")]
		public event EventHandler<SelectedIntervalChangedEventArgs> SelectedIntervalChanged;

		/// <summary>
		/// Raises the SelectedIntervalChanged event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnSelectedIntervalChanged(SelectedIntervalChangedEventArgs e)
		{
			if (SelectedIntervalChanged != null)
			{
				SelectedIntervalChanged(this, e);
			}
		}
		#endregion

		#region SelectedAppointmentsChanged
		/// <summary>
		/// Fires when the list of selected appointments is changed.
		/// </summary>
		[C1Description("SelectedAppointmentsChanged", "Fired when the list of selected appointments is changed.")]
		[C1Category("Selection")]
		public event EventHandler<SelectedAppointmentsChangedEventArgs> SelectedAppointmentsChanged;

		/// <summary>
		/// Raises the SelectedAppointmentsChanged event.
		/// </summary>
		/// <param name="e">Provides data for the event.</param>
		internal void OnSelectedAppointmentsChanged(SelectedAppointmentsChangedEventArgs e)
		{
			if (SelectedAppointmentsChanged != null)
			{
				SelectedAppointmentsChanged(this, e);
			}
		}
		#endregion

		#region SelectedDaysChanged
		/// <summary>
		/// Fires when the range of available days is changed.
		/// </summary>
		[C1Category("Selection")]
		[C1Description("SelectedDaysChanged", "Fired when the range of available days is changed.")]
		public event EventHandler SelectedDaysChanged;

		/// <summary>
		/// Runs when the calendar's available day range changes. It pulls CurrentDate back inside
		/// FirstDate..LastTime while keeping its time of day. Unless an update is in progress, it
		/// then rebuilds recurrence data, locations, the time scale and the visible interval.
		/// Example: a CurrentDate at 14:00 two days past LastTime becomes LastDate at 14:00.
		/// </summary>
		private void EnsureAvailableInterval()
		{
			DateTime date;
			if (CurrentDate > CalendarInfo.LastTime)
			{
				date = CalendarInfo.LastDate;
				CurrentDate = date.Add(CurrentDate.TimeOfDay);
			}
			else if (CurrentDate < CalendarInfo.FirstDate)
			{
				date = CalendarInfo.FirstDate;
				CurrentDate = date.Add(CurrentDate.TimeOfDay);
			}

			if (!_initializing)
			{
				_appointments.EnsureRecurrenceData(true);
				FillLocations();
				_view.RefreshTimeScaleInternal(true);
				_view.SetInterval(null, _view.Type, true);
			}

			// Raised even during an update, after the view work above.
			if (SelectedDaysChanged != null)
			{
				SelectedDaysChanged(this, null);
			}
		}
		#endregion

		#region BeforeReminderShow
		/// <summary>
		/// Fires before the Reminder dialog box is displayed.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeReminderShow", "Fired before the Reminder dialog box is displayed.")]
		public event CancelReminderEventHandler BeforeReminderShow;

		/// <summary>
		/// Reminder events can come from another thread. Invoke re-enters this method on the
		/// control's thread and waits, so a Cancel set by a handler is already visible to the
		/// caller when Invoke returns.
		/// </summary>
		private void OnBeforeReminderShow(object sender, CancelReminderEventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new CancelReminderEventHandler(OnBeforeReminderShow), new object[] {sender, e});
				return;
			}

			if (BeforeReminderShow != null)
			{
				BeforeReminderShow(sender, e);
			}
		}
		#endregion

		#region BeforeAppointmentShow
		/// <summary>
		/// Fires before the Appointment dialog box is displayed.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeAppointmentShow", "Fired before the Appointment dialog box is displayed.")]
		public event CancelAppointmentEventHandler BeforeAppointmentShow;

		/// <summary>
		/// Raises BeforeAppointmentShow, then also requires the AllowAppointmentEdit flag. Handlers
		/// are called even when the flag would refuse the dialog anyway.
		/// </summary>
		internal bool OnBeforeAppointmentShow(object sender, Appointment app)
		{
			CancelAppointmentEventArgs e = new CancelAppointmentEventArgs(app);
			if (BeforeAppointmentShow != null)
			{
				BeforeAppointmentShow(sender, e);
			}

			return !e.Cancel && ((EditOptions & EditOptions.AllowAppointmentEdit) != 0);
		}
		#endregion

		#region BeforeAppointmentCreate
		/// <summary>
		/// Fires before the new Appointment object is created.
		/// </summary>
		[C1Description("BeforeAppointmentCreate", "Fired before the new Appointment object is created.")]
		[C1Category("UI")]
		public event CancelAppointmentEventHandler BeforeAppointmentCreate;

		/// <summary>
		/// The same pattern for creation: handlers run first, and the result also needs
		/// AllowAppointmentCreate.
		/// </summary>
		private bool OnBeforeAppointmentCreate(Appointment app)
		{
			CancelAppointmentEventArgs e = new CancelAppointmentEventArgs(app);
			if (BeforeAppointmentCreate != null)
			{
				BeforeAppointmentCreate(this, e);
			}

			return !e.Cancel && ((EditOptions & EditOptions.AllowAppointmentCreate) != 0);
		}
		#endregion

		#region BeforeAppointmentDelete
		/// <summary>
		/// Fires before Appointment is deleted.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeAppointmentDelete", "Fired before Appointment is deleted.")]
		public event CancelAppointmentEventHandler BeforeAppointmentDelete;

		/// <summary>
		/// The same pattern for deletion, gated by AllowAppointmentDelete after handlers have run.
		/// </summary>
		internal bool OnBeforeAppointmentDelete(object sender, Appointment app)
		{
			CancelAppointmentEventArgs e = new CancelAppointmentEventArgs(app);
			if (BeforeAppointmentDelete != null)
			{
				BeforeAppointmentDelete(sender, e);
			}

			return !e.Cancel && ((EditOptions & EditOptions.AllowAppointmentDelete) != 0);
		}
		#endregion

		#region BeforeAppointmentDrop
		/// <summary>
		/// Fires before Appointment is dropped.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeAppointmentDrop", "Fired before Appointment is dropped.")]
		public event CancelAppointmentEventHandler BeforeAppointmentDrop;

		/// <summary>
		/// For drops from the view onto a grouped schedule, the appointment is moved from its
		/// current group owner to newOwner before handlers see it, so a handler inspects the
		/// regrouped appointment. overRule skips both this move and the group selection afterwards.
		/// </summary>
		internal void OnBeforeAppointmentDrop(object sender, CancelAppointmentEventArgs e, BaseObject newOwner, bool overRule, bool callFromView)
		{
			if (IsGrouped && callFromView && !overRule)
			{
				//Change existed group member to new one
				Appointment app = e.Appointment;
				// The first group owner the appointment belongs to is passed as the old member;
				// newOwner is then passed as the new one.
				foreach (ScheduleGroupItem item in this.GroupItems)
				{
					if (app.IsGroupMember(item.Owner, _groupBy))
					{
						app.UpdateGroupMember(null, item.Owner, _groupBy);
						break;
					}
				}
				app.UpdateGroupMember(newOwner, null, _groupBy);
			}
			if (BeforeAppointmentDrop != null)
			{
				BeforeAppointmentDrop(sender, e);
			}

			// After an accepted drop, the group item of the target owner becomes selected;
			// GroupItems is indexed by owner here.
			if (IsGrouped && !overRule && !e.Cancel)
			{
				this.GroupItems[newOwner].IsSelected = true;
			}
		}
		#endregion

		#region BeforeAppointmentResize
		/// <summary>
		/// Fires before Appointment is resized by end-user.
		/// </summary>
		[C1Description("BeforeAppointmentResize", "Fired before Appointment is resized by end-user.")]
		[C1Category("UI")]
		public event CancelAppointmentEventHandler BeforeAppointmentResize;

		internal void OnBeforeAppointmentResize(object sender, CancelAppointmentEventArgs e)
		{
			if (BeforeAppointmentResize != null)
			{
				BeforeAppointmentResize(sender, e);
			}
		}
		#endregion

		#region BeforeAppointmentEdit
		/// <summary>
		/// Fires before Appointment is edited in-place.
		/// </summary>
		[C1Description("BeforeAppointmentEdit", "Fired before Appointment is edited in-place.")]
		[C1Category("UI")]
		public event CancelAppointmentEventHandler BeforeAppointmentEdit;

		/// <summary>
		/// Raises the BeforeAppointmentEdit event.
		/// </summary>
		/// <param name="app">Provides data for the event.<paramref name="app"/>.</param>
		internal bool OnBeforeAppointmentEdit(Appointment app)
		{
			// Unlike the show, create and delete checks, a missing AllowInplaceEdit flag returns
			// false before any handler is called.
			if ((EditOptions & EditOptions.AllowInplaceEdit) == 0)
			{
				return false;
			}

			CancelAppointmentEventArgs e = new CancelAppointmentEventArgs(app);
			if (BeforeAppointmentEdit != null)
			{
				BeforeAppointmentEdit(this, e);
			}
			return !e.Cancel;
		}
		#endregion

		#region AppointmentsLoaded
		/// <summary>
		/// Fires when AppointmentCollection has been loaded.
		/// </summary>
		[C1Category("Data")]
		[C1Description("AppointmentsLoaded", "Fired when AppointmentCollection has been loaded.")]
		public event EventHandler AppointmentsLoaded;

		/// <summary>
		/// Subscribed to the storage in InitializeComponent; raised again with this control as
		/// sender and null arguments.
		/// </summary>
		internal void bkStorage_AppointmentsLoaded(object sender, EventArgs e)
		{
			if (AppointmentsLoaded != null)
			{
				AppointmentsLoaded(this, null);
			}
		}
		#endregion

		#region BeforeExport
		/// <summary>
		/// Fires before performing export operation.
		/// </summary>
		[C1Description("BeforeExport", "Fired before performing export operation.")]
		[C1Category("Data")]
		public event EventHandler<ExchangeEventArgs> BeforeExport;

		/// <summary>
		/// Raises the BeforeExport event.
		/// </summary>
		/// <param name="sender">The source of the event.</param>
		/// <param name="e">Provides data for the event.</param>
		internal void OnBeforeExport(object sender, ExchangeEventArgs e)
		{
			// Handlers get this control as sender, whatever sender was passed in.
			if (BeforeExport != null)
			{
				BeforeExport(this, e);
			}
		}
		#endregion

		#region BeforeAppointmentSave
		/// <summary>
		/// Fires before Appointment is saved by end-user.
		/// </summary>
		[C1Category("UI")]
		[C1Description("BeforeAppointmentSave", "Fired before Appointment is saved by end-user.")]
		public event CancelAppointmentEventHandler BeforeAppointmentSave;

		/// <summary>
		/// Returns false without raising the event when editing is not allowed.
		/// </summary>
		internal bool OnBeforeAppointmentSave(Appointment app)
		{
			if ((EditOptions & EditOptions.AllowAppointmentEdit) == 0)
			{
				return false;
			}

			CancelAppointmentEventArgs e = new CancelAppointmentEventArgs(app);
			if (BeforeAppointmentSave != null)
			{
				BeforeAppointmentSave(this, e);
			}
			return !e.Cancel;
		}
		#endregion

		#region AppointmentRecurrenceStateChanged
		/// <summary>
		/// Fires when Appointment.RecurrenceState is changed.
		/// </summary>
		[C1Description("AppointmentRecurrenceStateChanged", "Fired when Appointment.RecurrenceState is changed.")]
		[C1Category("Appointment")]
		public event EventHandler<AppointmentEventArgs> AppointmentRecurrenceStateChanged;

		/// <summary>
		/// When an appointment switches between recurring and single, its old selection entries and
		/// drawn days are dropped and recreated. An appointment that is now single also has its
		/// resource view refreshed.
		/// </summary>
		private void OnAppointmentRecurrenceStateChanged(object sender, AppointmentEventArgs e)
		{
			if (!_initializing)
			{
				Appointment app = e.Appointment;
				RemoveChildAppointments(app);
				_view.RecreateDays(app);
				if (!app.IsRecurring)
				{
					_view.RefreshResource(app);
				}
			}
			if (AppointmentRecurrenceStateChanged != null)
			{
				AppointmentRecurrenceStateChanged(sender, e);
			}
		}

		/// <summary>
		/// For a recurring master, removes its occurrences from the selection, walking backward so
		/// RemoveAt skips nothing, and fires only if something was removed. For any other
		/// appointment, it removes the appointment itself and fires even if it was not selected.
		/// </summary>
		private void RemoveChildAppointments(Appointment app)
		{
			bool needsToFire = false;
			if (app.IsRecurring)
			{
				for (int i = _selectedAppointments.Count - 1; i >= 0; i--)
				{
					if (_selectedAppointments[i].ParentRecurrence == app)
					{
						needsToFire = true;
						_selectedAppointments.RemoveAt(i);
					}
				}
			}
			else
			{
				needsToFire = true;
				_selectedAppointments.Remove(app);
			}

			// _fireChangedEvent is false inside RemoveAppointment and RemoveAppointments, which
			// raise one event themselves.
			if (needsToFire && _fireChangedEvent)
			{
				this.OnSelectedAppointmentsChanged(new SelectedAppointmentsChangedEventArgs(_selectedAppointments));
			}
		}
		#endregion

		#region AppointmentCustomAction
		/// <summary>
		/// Fires when a custom action of an Appointment executes.
		/// </summary>
		[C1Description("AppointmentCustomAction", "Fired when a custom action of an Appointment executes.")]
		[C1Category("Appointment")]
		public event CancelAppointmentEventHandler AppointmentCustomAction;

		/// <summary>
		/// Custom actions may be raised off the UI thread. BeginInvoke queues the call and returns
		/// at once, so the raising thread waits neither for handlers nor for the process start.
		/// </summary>
		private void OnAppointmentCustomAction(object sender, CancelAppointmentEventArgs e)
		{
			if (InvokeRequired)
			{
				BeginInvoke(new CancelAppointmentEventHandler(OnAppointmentCustomAction), new object[] { sender, e });
				return;
			}
			if (AppointmentCustomAction != null)
			{
				AppointmentCustomAction(sender, e);
			}

			// A handler can cancel to take over the action; otherwise the appointment's action
			// command is started as a process.
			if (e.Cancel)
			{
				return;
			}

			C1.C1Schedule.Action action = e.Appointment.Action;
			string command = action.Command;
			if (string.IsNullOrEmpty(command))
			{
				return;
			}

			// Parameters are passed only for the ProcessStart action type; other types start the
			// bare command.
			string arguments = null;
			if (action.Type == ActionTypeEnum.ProcessStart && !string.IsNullOrEmpty(action.Parameters))
			{
				arguments = action.Parameters;
			}

			// Any exception from starting the command is swallowed, so a command that cannot be
			// started produces no message.
			try
			{
				if (arguments != null)
				{
					System.Diagnostics.Process.Start(command, arguments);
				}
				else
				{
					System.Diagnostics.Process.Start(command);
				}
			}
			catch
			{
			}
		}
		#endregion

		#region AppointmentAdded
		/// <summary>
		/// Fires when Appointment is added.
		/// </summary>
		[C1Category("Appointment")]
		[C1Description("AppointmentAdded", "Fired when Appointment is added.")]
		public event EventHandler<AppointmentEventArgs> AppointmentAdded;

		/// <summary>
		/// Each occurrence inside the calendar's FirstDate..LastTime range adds its location and
		/// redraws its resource. During an update this step is skipped, and EndUpdate refills
		/// locations later.
		/// </summary>
		private void OnAppointmentAdded(object sender, AppointmentEventArgs e)
		{
			if (!_initializing)
			{
				foreach (Appointment item in _appointments.GetOccurrences(e.Appointment, CalendarInfo.FirstDate, CalendarInfo.LastTime))
				{
					AddLocation(item.Location);
					_view.RefreshResource(item);
				}
			}
			if (AppointmentAdded != null)
			{
				AppointmentAdded(sender, e);
			}
		}
		#endregion

		#region AppointmentDeleted
		/// <summary>
		/// Fires when Appointment is removed.
		/// </summary>
		[C1Description("AppointmentDeleted", "Fired when Appointment is removed.")]
		[C1Category("Appointment")]
		public event EventHandler<AppointmentEventArgs> AppointmentDeleted;

		/// <summary>
		/// Removal drops the appointment, or a master's occurrences, from the selection before the
		/// view rebuilds the affected days.
		/// </summary>
		private void OnAppointmentDeleted(object sender, AppointmentEventArgs e)
		{
			if (!_initializing)
			{
				RemoveChildAppointments(e.Appointment);
				_view.RecreateDays(e.Appointment);
			}

			if (AppointmentDeleted != null)
			{
				AppointmentDeleted(sender, e);
			}
		}
		#endregion

		#region AppointmentChanged
		/// <summary>
		/// Fires when Appointment is changed.
		/// </summary>
		[C1Description("AppointmentChanged", "Fired when Appointment is changed.")]
		[C1Category("Appointment")]
		public event EventHandler<AppointmentEventArgs> AppointmentChanged;

		/// <summary>
		/// View work is skipped during updates; the public event is still raised.
		/// </summary>
		private void OnAppointmentChanged(object sender, AppointmentEventArgs e)
		{
			if (!_initializing)
			{
				RefreshChangedAppointment(sender, e);
			}
			if (AppointmentChanged != null)
			{
				AppointmentChanged(sender, e);
			}
		}

		/// <summary>
		/// A recurring master is expanded again: selected occurrences are dropped, its days are
		/// recreated, and each occurrence in range adds its location and is redrawn. A single
		/// appointment is redrawn in place. Also used after a cancelled drop to restore the view.
		/// </summary>
		internal void RefreshChangedAppointment(object sender, AppointmentEventArgs e)
		{
			Appointment app = e.Appointment;
			if (app.IsRecurring)
			{
				RemoveChildAppointments(app);
				_view.RecreateDays(app);
				foreach(Appointment occurrence in _appointments.GetOccurrences(app, CalendarInfo.FirstDate, CalendarInfo.LastTime))
				{
					AddLocation(occurrence.Location);
					_view.RefreshResource(occurrence);
				}
			}
			else
			{
				AddLocation(app.Location);
				_view.RefreshAppointment(app);
			}
		}
		#endregion

		#region ReminderAdd
		/// <summary>
		/// Fires after Reminder is added.
		/// </summary>
		[C1Description("ReminderAdd", "Fired after Reminder is added.")]
		[C1Category("Reminder")]
		public event EventHandler<ReminderEventArgs> ReminderAdd;

		/// <summary>
		/// Reminder events are marshalled to the UI thread with a synchronous Invoke and then
		/// raised again; the change, snooze and remove handlers below follow the same pattern.
		/// </summary>
		private void OnReminderAdd(object sender, ReminderEventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new EventHandler<ReminderEventArgs>(OnReminderAdd), new object[] {sender, e});
				return;
			}
			if (ReminderAdd != null)
			{
				ReminderAdd(sender, e);
			}
		}
		#endregion

		#region ReminderChanged
		/// <summary>
		/// Fires after Reminder has been modified.
		/// </summary>
		[C1Category("Reminder")]
		[C1Description("ReminderChange", "Fired after Reminder has been modified.")]
		public event EventHandler<ReminderEventArgs> ReminderChange;

		private void OnReminderChange(object sender, ReminderEventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new EventHandler<ReminderEventArgs>(OnReminderChange), new object[] {sender, e});
				return;
			}
			if (ReminderChange != null)
			{
				ReminderChange(sender, e);
			}
		}
		#endregion

		#region ReminderFire
		/// <summary>
		/// Fires before the Reminder is executed.
		/// </summary>
		[C1Description("ReminderFire", "Fired before the Reminder is executed.")]
		[C1Category("Reminder")]
		public event EventHandler<ReminderEventArgs> ReminderFire;

		/// <summary>
		/// The reminder fires only if BeforeReminderShow is not cancelled. It is then marked active
		/// and ReminderFire is raised. The reminder form shows it when ShowReminderForm is on and
		/// the form exists.
		/// </summary>
		private void OnReminderFire(object sender, ReminderEventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new EventHandler<ReminderEventArgs>(OnReminderFire), new object[] {sender, e});
				return;
			}

			CancelReminderEventArgs cr = new CancelReminderEventArgs(e.Reminder);
			OnBeforeReminderShow(this, cr);
			if (cr.Cancel)
			{
				return;
			}

			e.Reminder.IsActive = true;
			if (ReminderFire != null)
			{
				ReminderFire(sender, e);
			}
			if (_reminders && _reminderForm != null)
			{
				_reminderForm.ReminderFire(e.Reminder);
			}
		}
		#endregion

		#region ReminderSnooze
		/// <summary>
		/// Fires when Reminder is dismissed using the Snooze button.
		/// </summary>
		[C1Description("ReminderSnooze", "Fired when Reminder is dismissed using the Snooze button.")]
		[C1Category("Reminder")]
		public event EventHandler<ReminderEventArgs> ReminderSnooze;

		private void OnReminderSnooze(object sender, ReminderEventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new EventHandler<ReminderEventArgs>(OnReminderSnooze), new object[] {sender, e});
				return;
			}
			if (ReminderSnooze != null)
			{
				ReminderSnooze(sender, e);
			}
		}
		#endregion

		#region ReminderRemove
		/// <summary>
		/// Fires when Reminder has been removed.
		/// </summary>
		[C1Category("Reminder")]
		[C1Description("ReminderRemove", "Fired when Reminder has been removed.")]
		public event EventHandler<ReminderEventArgs> ReminderRemove;

		private void OnReminderRemove(object sender, ReminderEventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new EventHandler<ReminderEventArgs>(OnReminderRemove), new object[] {sender, e});
				return;
			}
			if (ReminderRemove != null)
			{
				ReminderRemove(sender, e);
			}
		}
		#endregion

		#region BeforeOptionsFormShow
		/// <summary>
		/// Fires before showing print options form.
		/// </summary>
		[C1Description("Printing.BeforeOptionsFormShow", "Fired before showing print options form.")]
		[C1Category("Printing")]
		public event EventHandler<System.ComponentModel.CancelEventArgs> BeforeOptionsFormShow;

		/// <summary>
		/// These printing hooks pass the sender through unchanged, unlike OnBeforeExport.
		/// </summary>
		internal void OnBeforeOptionsFormShow(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (BeforeOptionsFormShow != null)
			{
				BeforeOptionsFormShow(sender, e);
			}
		}
		#endregion

		#region BeforePrint
		/// <summary>
		/// Fires before printing.
		/// </summary>
		[C1Description("Printing.BeforePrint", "Fired before printing.")]
		[C1Category("Printing")]
		public event EventHandler<System.ComponentModel.CancelEventArgs> BeforePrint;

		internal void OnBeforePrint(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (BeforePrint != null)
			{
				BeforePrint(sender, e);
			}
		}
		#endregion

		#region BeforePrintPreview
		/// <summary>
		/// Fires before showing print preview.
		/// </summary>
		[C1Description("Printing.BeforePrintPreview", "Fired before showing print preview.")]
		[C1Category("Printing")]
		public event EventHandler<System.ComponentModel.CancelEventArgs> BeforePrintPreview;

		internal void OnBeforePrintPreview(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (BeforePrintPreview != null)
			{
				BeforePrintPreview(sender, e);
			}
		}
		#endregion

		#region PrintDocumentStarting
		/// <summary>
		/// Fires when the print document building is started.
		/// </summary>
		[C1Category("Printing")]
		[C1Description("Printing.PrintDocumentStarting", "Fired when the print document building is started.")]
		public event EventHandler PrintDocumentStarting;

		internal void OnPrintDocumentStarting(object sender, EventArgs e)
		{
			if (PrintDocumentStarting != null)
			{
				PrintDocumentStarting(sender, e);
			}
		}
		#endregion
		#endregion

		#region Fields and Constructor
		/// <summary>
		/// Empty means no grouping; otherwise it holds one of the names in sRequiredFields, which
		/// RefreshGroups switches on.
		/// </summary>
		private string _groupBy = "";
		/// <summary>
		/// Largest number of group items shown at once.
		/// </summary>
		private int _groupPageSize = 2;
		private bool _showEmptyGroupItem;
		private bool _showGroupNavigation = true;
		private bool _isGrouped;
		private string _emptyGroupName;
		/// <summary>
		/// All group items. Index 0 always holds the item with a null owner created in the
		/// constructor; RefreshGroups keeps it while rebuilding the rest.
		/// </summary>
		private ScheduleGroupItemCollection _groupItems;
		/// <summary>
		/// The page of group items on screen, a subset of _groupItems; its CollectionChanged event
		/// drives the view and header refresh.
		/// </summary>
		private ScheduleGroupItemCollection _visibleGroupItems;
		private ScheduleGroupItem _selectedGroupItem;
		/// <summary>
		/// Re-entrancy and refresh guards. _refreshDisabled mutes refresh during regrouping in
		/// ResetInitialElementState, _groupFilterDisabled during FilterByGroup and _blocked during
		/// RefreshGroups.
		/// </summary>
		private bool _refreshDisabled;
		private bool _groupFilterDisabled;
		private bool _blocked;

		private C1ScheduleSettings _settings = new C1ScheduleSettings();

		/// <summary>
		/// Backing field for AppointmentComparison; null until the first read.
		/// </summary>
		private Comparison<Appointment> _appointmentComparison;

		/// <summary>
		/// Initializes a new instance of the <see cref="C1Schedule"/> class.
		/// </summary>
		public C1Schedule() : base()
		{
			//Validate
			if (_providerInfo == null)
			{
				// Validation runs while the static cache is empty; the lock keeps first
				// constructions on several threads from validating at the same time.
				lock(typeof(C1Schedule))
				{
					//Throw exception if not valid
					_providerInfo = C1.Util.Licensing.ProviderInfo.Validate(typeof(C1Schedule), this);
				}
			}

			// Init members
			this.Size = new Size(300, 300);
			base.BorderStyle = BorderStyle.FixedSingle;

			_selectedAppointments = new AppointmentList(_appointments);
			_printInfo = new C1.C1Schedule.Printing.PrintInfo(this);

			_contextMenu = true;
			_reminders = true;

			// The style holder starts at the System style. InitializeBaseTheme runs before
			// InitializeComponent, so _view is still null at this point and Refresh has to cope
			// with that.
			_visibleVisualStyle = new StyleHolder<UI.VisualStyle>(this, "VisualStyle", UI.VisualStyle.System);

			InitializeBaseTheme(_visibleVisualStyle.VisualStyle);

			// Creates the storage, the header and the view; the storage-dependent lines below need
			// it to have run.
			InitializeComponent();

			_showWorkTimeOnly = false;

			// Changes to BoldedDates come back through e_DaysChanged as BoldedDatesChanged.
			_schedule.Days.SelectedDatesChanged += e_DaysChanged;
			_appointments = _schedule.AppointmentStorage.Appointments;
			_reminderList = _schedule.Reminders;

			_selectedDates = new List<DateTime>();
			_submenu = new ToolStripDropDownMenu();
			_submenu.Closing += ToolStripClosing;
			_submenu.MouseClick += OnMenuClick;
			_submenu2 = new ToolStripDropDownMenu();
			_submenu2.Closing += ToolStripClosing;
			_submenu2.MouseClick += OnMenu2Click;
			// Assigning through the overridden ContextMenuStrip setter subscribes the opening and
			// click handlers; _cMenu remembers this built-in strip.
			_cMenu = this.ContextMenuStrip = new System.Windows.Forms.ContextMenuStrip();
			ContextMenuStrip.Items.Add(new ToolStripSeparator());
			// The first selection is today's whole day: today at midnight to the next midnight.
			_currentDate = DateTime.Today;
			_selectionEnd = _currentDate.AddDays(1);
			_selectedInterval = new TimeInterval(_currentDate, _selectionEnd);
			CalendarInfo.SelectedDaysChanged += OnDaysBroundsChanged;
			CalendarInfo.PropertyChanged += CalendarInfo_PropertyChanged;
			DataStorage.SystemTimeChanged += DataStorage_SystemTimeChanged;

			// Ungrouped state: one group item with a null owner is both the whole list and the
			// visible page.
			_groupItems = new ScheduleGroupItemCollection();
			ScheduleGroupItem allGroupItem = new ScheduleGroupItem(this, null);
			_groupItems.Add(allGroupItem);

			_visibleGroupItems = new ScheduleGroupItemCollection();
			_visibleGroupItems.Add(allGroupItem);

			// Baseline that OnFontChanged scales from.
			_font = Font;
			(_visibleGroupItems as INotifyCollectionChanged).CollectionChanged += groupFilter_CollectionChanged;
			(DataStorage.ContactStorage.Contacts as INotifyCollectionChanged).CollectionChanged += contactStorage_CollectionChanged;
			(DataStorage.OwnerStorage.Contacts as INotifyCollectionChanged).CollectionChanged += ownerContactStorage_CollectionChanged;
			(DataStorage.CategoryStorage.Categories as INotifyCollectionChanged).CollectionChanged += categoryStorage_CollectionChanged;
			(DataStorage.ResourceStorage.Resources as INotifyCollectionChanged).CollectionChanged += resourceStorage_CollectionChanged;
		}

		/// <summary>
		/// System clock changes may arrive off the UI thread, so the time scale is redrawn after
		/// marshalling onto it.
		/// </summary>
		private void DataStorage_SystemTimeChanged(object sender, EventArgs e)
		{
			if (InvokeRequired)
			{
				Invoke(new EventHandler(DataStorage_SystemTimeChanged), new object[] {sender, e});
				return;
			}

			_view.RefreshTimeScaleInternal(true);
		}

		/// <summary>
		/// Builds the child controls. The storage is sited on this control, which implements ISite.
		/// The fill-docked view is added before the top-docked header, the usual order that lets
		/// the header claim its strip before the view fills the rest.
		/// </summary>
		private void InitializeComponent()
		{
			components = new Container();
			_schedule = new C1ScheduleStorage();
			_schedule.Site = this;
			_schedule.AppointmentsLoaded += bkStorage_AppointmentsLoaded;
			this.SuspendLayout();

			_header = new TitlePanel();
			_header.Location = new Point(0, 0);
			_header.Size = new Size(300, 30);
			((C1.Framework.ScrollableControl)_header).BorderStyle = BorderStyle.None;
			_header.Dock = DockStyle.Top;
			_header.Initialize(this);

			_view = new ScheduleControl();
			((C1.Framework.ScrollableControl)_view).BorderStyle = BorderStyle.None;
			_view.Initialize(this);
			_view.Location = new Point(0, 30);
			_view.Size = new Size(300, 600);
			_view.Dock = DockStyle.Fill;

			this.Controls.Add(_view);
			this.Controls.Add(_header);
			AttachViewEvents(_view);
			AttachViewEvents(_header);

			this.Size = new Size(640, 480);
			this.Name = "C1Schedule";
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Releases the resources used by the control.
		/// </summary>
		/// <param name="disposing">True to release both managed and unmanaged resources.</param>
		protected override void Dispose(bool disposing)
		{
			// Teardown undoes the subscriptions made in the constructor, EndInit and the Theme
			// setter, so the storage and theme objects stop calling into the disposed control.
			if (disposing && components != null)
			{
				(DataStorage.ContactStorage.Contacts as INotifyCollectionChanged).CollectionChanged -= contactStorage_CollectionChanged;
				(DataStorage.OwnerStorage.Contacts as INotifyCollectionChanged).CollectionChanged -= ownerContactStorage_CollectionChanged;
				(DataStorage.CategoryStorage.Categories as INotifyCollectionChanged).CollectionChanged -= categoryStorage_CollectionChanged;
				(DataStorage.ResourceStorage.Resources as INotifyCollectionChanged).CollectionChanged -= resourceStorage_CollectionChanged;
				(_visibleGroupItems as INotifyCollectionChanged).CollectionChanged -= groupFilter_CollectionChanged;

				if (_reminderForm != null)
				{
					_reminderForm.Close();
					_reminderForm.Dispose();
					_reminderForm = null;
				}

				// Walks OpenForms backward because closing a form removes it from that collection;
				// only appointment dialogs of this schedule are closed.
				for (int i = Application.OpenForms.Count - 1; i >= 0; i--)
				{
					AppointmentForm af = Application.OpenForms[i] as AppointmentForm;
					if (af != null && af.Schedule == this)
					{
						af.Close();
					}
				}

				if (base.ContextMenuStrip != null)
				{
					base.ContextMenuStrip.Opening -= OnContextMenuOpening;
					base.ContextMenuStrip.ItemClicked -= ContextMenuItemClicked;
					base.ContextMenuStrip = null;
				}

				if (_theme != null)
				{
					_theme.ThemeChanged -= Theme_ThemeChanged;
					_theme.ThemeChanging -= Theme_ThemeChanging;
				}

				CalendarInfo.SelectedDaysChanged -= OnDaysBroundsChanged;
				CalendarInfo.PropertyChanged -= CalendarInfo_PropertyChanged;
				_schedule.LabelStorage.Labels.ItemChanged -= Storage_LabelChanged;
				_schedule.AppointmentStorage.Appointments.AppointmentAdded -= AppointmentStorage_AppointmentAdded;
				_schedule.AppointmentStorage.Appointments.AppointmentChanged -= AppointmentStorage_AppointmentChanged;
				_schedule.AppointmentStorage.Appointments.AppointmentCustomAction -= AppointmentStorage_AppointmentCustomAction;
				_schedule.AppointmentStorage.Appointments.AppointmentRecurrenceStateChanged -= AppointmentStorage_AppointmentRecurrenceStateChanged;
				_schedule.AppointmentStorage.Appointments.AppointmentRemoved -= AppointmentStorage_AppointmentRemoved;
				_schedule.Reminders.ReminderAdd -= AppointmentStorage_ReminderAdded;
				_schedule.Reminders.ReminderChange -= AppointmentStorage_ReminderChanged;
				_schedule.Reminders.ReminderFire -= AppointmentStorage_ReminderFire;
				_schedule.Reminders.ReminderRemove -= AppointmentStorage_ReminderRemoved;
				_schedule.Reminders.ReminderSnooze -= AppointmentStorage_ReminderSnoozed;

				// At design time the storage is left undisposed here.
				if (!IsDesignMode)
				{
					_schedule.Dispose();
				}

				_printInfo.PreviewHelper.Dispose();
				_printInfo.PrintDocumentHelper.Dispose();

				// Group items detach their property handlers before the list is emptied.
				_visibleGroupItems.Clear();
				foreach (ScheduleGroupItem item in _groupItems)
				{
					item.RemovePropertyHandlers();
				}
				_groupItems.Clear();

				_theme = null;
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#endregion

		#region Theme

		/// <summary>
		/// Transparent marks the back color as stale; UpdateBackColor replaces it with the theme's
		/// month-grid header color on the next Refresh.
		/// </summary>
		private void Theme_ThemeChanging(object sender, PropertyChangedEventArgs e)
		{
			this.BackColor = Color.Transparent;
		}

		/// <summary>
		/// Keeps the style holder in step when the theme object's own style changes, then repaints.
		/// </summary>
		private void Theme_ThemeChanged(object sender, PropertyChangedEventArgs e)
		{
			if (this.VisualStyle != _theme.VisualStyle)
			{
				_visibleVisualStyle.SetVisualStyle(_theme.VisualStyle);
			}
			this.Refresh();
		}

		/// <summary>
		/// Gets or sets object determining the control appearance.
		/// </summary>
		[Editor(typeof(C1.Win.C1Schedule.Design.BaseThemeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[C1Description("Theme", "The Theme object determining the control appearance.")]
		[C1Category("Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[RefreshProperties(RefreshProperties.All)]
		[ParenthesizePropertyName(true)]
		public UI.ScheduleTheme Theme
		{
			get
			{
				return this._theme;
			}

			// Assigning a theme detaches the old one, adopts the new one's style and repaints.
			// Assigning null resets to the default visual style instead of leaving the control
			// without a theme.
			set
			{
				if (this._theme != value)
				{
					// The property changed notification is no longer needed.
					_theme.ThemeChanged -= Theme_ThemeChanged;
					_theme.ThemeChanging -= Theme_ThemeChanging;

					this.BackColor = Color.Transparent;

					if (value != null)
					{
						this._theme = value;
						_visibleVisualStyle.SetVisualStyle(this._theme.VisualStyle);
						_theme.ThemeChanged += Theme_ThemeChanged;
						_theme.ThemeChanging += Theme_ThemeChanging;
						this.Refresh();
					}
					else
					{
						this.ResetVisualStyle();
					}
				}
			}
		}

		/// <summary>
		/// A theme that came in through ThemeChanged (an external theme object) is not serialized
		/// by the designer; only a Custom theme set up directly is.
		/// </summary>
		protected internal bool ShouldSerializeTheme()
		{
			return VisualStyle == UI.VisualStyle.Custom && !_initedWithTheme;
		}

		/// <summary>
		/// Gets or sets the visual style of controle.
		/// </summary>
		[C1Description("VisualStyle", "Determines the visual style of control.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[RefreshProperties(RefreshProperties.All)]
		[C1Category("Appearance")]
		public UI.VisualStyle VisualStyle
		{
			get
			{
				return _visibleVisualStyle.VisualStyle;
			}
			// A different style rebuilds the theme, and a disposed control stops there. Any
			// non-Custom value, even an unchanged one, also clears scroll-bar styling taken from a
			// theme and refreshes the view's styles.
			set
			{
				if (_visibleVisualStyle.VisualStyle != value)
				{
					this.InitializeBaseTheme(value);
					if (IsDisposed)
					{
						return;
					}
					_visibleVisualStyle.SetVisualStyle(this._theme.VisualStyle);
				}
				if (value != UI.VisualStyle.Custom)
				{
					if (_view.ThemeScrollBars != null)
					{
						_view.ThemeScrollBars.ResetScrollBarsStyle();
					}
					_view.ScrollBarElementStyles.ClearScrollBarElementStyles();
					_view.RefreshStyles();
				}
			}
		}

		/// <summary>
		/// Serialized only when the holder reports an explicitly set style.
		/// </summary>
		protected bool ShouldSerializeVisualStyle()
		{
			return _visibleVisualStyle.HasVisibleStyle;
		}

		/// <summary>
		/// Resets visual style of control.
		/// </summary>
		public void ResetVisualStyle()
		{
			_visibleVisualStyle.ResetVisualStyle();
			this.InitializeBaseTheme(_visibleVisualStyle.VisualStyle);
		}

		/// <summary>
		/// Changes the part of visual style of controle.
		/// </summary>
		protected void OnAmbientChangedVisualStyle()
		{
			// Rebuilds the theme only when none exists or it no longer matches the holder's style,
			// so an ambient change to the same style keeps a customized theme.
			UI.VisualStyle visualStyle = _visibleVisualStyle.VisualStyle;

			if (_theme == null || visualStyle != _theme.VisualStyle)
			{
				this.InitializeBaseTheme(_visibleVisualStyle.VisualStyle);
			}
		}

		/// <summary>
		/// Creates base theme for control appearances.
		/// </summary>
		/// <param name="newVisualStyle"></param>
		private void InitializeBaseTheme(UI.VisualStyle newVisualStyle)
		{
			// Detaches from the old theme, builds the new one and subscribes to it, so events from
			// a discarded theme never reach this control.
			BackColor = Color.Transparent;
			UI.ScheduleTheme oldTheme = _theme;
			if (oldTheme != null)
			{
				oldTheme.ThemeChanged -= Theme_ThemeChanged;
				oldTheme.ThemeChanging -= Theme_ThemeChanging;
			}

			// Custom clones the theme in use, so custom edits start from the current look and do
			// not write into the previous theme object. Any other style fetches a theme for that
			// style.
			if (newVisualStyle == UI.VisualStyle.Custom)
			{
				_theme = _theme.Clone();
			}
			else
			{
				_theme = UI.ScheduleTheme.GetTheme(newVisualStyle);
			}

			_theme.ThemeChanged += Theme_ThemeChanged;
			_theme.ThemeChanging += Theme_ThemeChanging;
			this.Refresh();
		}

		/// <summary>
		/// Only Transparent is replaced, so a back color read from a theme object survives later
		/// refreshes.
		/// </summary>
		private void UpdateBackColor()
		{
			if (BackColor == Color.Transparent)
			{
				BackColor = _theme.MonthViewGridHeader.BackColor;
			}
		}

		/// <summary>
		/// Applies the specified theme to the control.
		/// </summary>
		/// <param name="newTheme">The theme to apply, or null to restore the default appearance.</param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ThemeChanged(object newTheme)
		{
			// Applies an external theme object. Null restores a fixed built-in style, and a theme
			// naming a non-Custom style applies that style. Anything else builds a Custom theme
			// key by key under the root path below. Missing keys fall back to the defaults given
			// in each call.
			_initedWithTheme = false;
			_view.ScrollBarElementStyles.ClearScrollBarElementStyles();
			BackColor = Color.Transparent;

			if (newTheme == null)
			{
				if (_view.ThemeScrollBars != null)
				{
					_view.ThemeScrollBars.ResetScrollBarsStyle();
				}
				_view.RefreshStyles();
				ApplyVisualStyle(UI.VisualStyle.Office2010Blue);
				return;
			}

			C1.Win.C1Themes.Shared.ThemeReader reader = new C1.Win.C1Themes.Shared.ThemeReader(newTheme);
			const string root = @"C1Schedule\C1Schedule\";

			if (reader.HasValue(root + "VisualStyle"))
			{
				UI.VisualStyle style = reader.GetValue<UI.VisualStyle>(root + "VisualStyle", UI.VisualStyle.Custom);
				if (style != UI.VisualStyle.Custom)
				{
					ApplyVisualStyle(style);
					return;
				}
			}

			// Set before the style changes, so ShouldSerializeTheme already reports false.
			_initedWithTheme = true;
			BeginUpdate();
			// Switching to a built-in style first makes the next assignment count as a change even
			// if the style was already Custom. The Custom clone then starts from that built-in
			// baseline rather than from an earlier custom theme.
			VisualStyle = UI.VisualStyle.Office2010Blue;
			VisualStyle = UI.VisualStyle.Custom;

			UI.ScheduleTheme theme = Theme;
			theme.Name = "Custom";

			// common settings
			string common = root + @"Common\";
			// Without a font key, the control's ambient font is restored and used as the theme
			// base font.
			if (reader.HasValue(common + "BaseFont"))
			{
				theme.BaseFont = reader.GetFont(common + "BaseFont");
			}
			else
			{
				this.ResetFont();
				theme.BaseFont = Font;
			}
			theme.PaletteType = reader.GetValue<UI.PaletteType>(root + @"Palette\PaletteType", UI.PaletteType.Office2010);
			theme.ToolTipBackgroundGradient = reader.GetValue<C1.Win.C1SuperTooltip.BackgroundGradient>(common + "ToolTipBackgroundGradient", C1.Win.C1SuperTooltip.BackgroundGradient.Gradient);
			theme.ToolTipRoundedCorners = reader.GetValue(common + "ToolTipRoundedCorners", false);
			BackColor = reader.GetColor(common + "BackColor");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Common, common + @"Common\");
			theme.HighlightDayStatus = reader.GetValue(common + "HighlightDayStatus", true);
			// The older boolean tab key is read first; a GroupTabStyle key, when present,
			// overrides it.
			if (reader.HasValue(common + "Office2007GroupTabs"))
			{
				bool office2007Tabs = reader.GetValue(common + "Office2007GroupTabs", true);
				theme.GroupTabStyle = office2007Tabs ? GroupTabStyle.Office2007 : GroupTabStyle.Default;
			}
			if (reader.HasValue(common + "GroupTabStyle"))
			{
				theme.GroupTabStyle = reader.GetValue<GroupTabStyle>(common + "GroupTabStyle", GroupTabStyle.Office2007);
			}

			// title
			string title = root + @"Title\";
			theme.TitleImage = reader.GetValue(title + "TitleImage", (Image)null);
			theme.TitleText = reader.GetValue(title + "TitleText", "");
			theme.ShowBrowseButtons = reader.GetValue(title + "ShowBrowseButtons", true);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Header, title + @"Header\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Title, title + @"Title\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Info, title + @"Info\");

			// navigation buttons
			string navButtons = root + @"NavButtons\";
			theme.ImagePrevious = reader.GetValue(navButtons + "ImagePrevious", (Image)null);
			theme.ImageNext = reader.GetValue(navButtons + "ImageNext", (Image)null);
			// A symbol is taken only when the string yields a character; otherwise the theme keeps
			// its current symbol.
			char? symbol = Utils.GetCharFromString(reader.GetValue(navButtons + "SymbolPrevious", ""));
			if (symbol.HasValue)
			{
				theme.SymbolPrevious = symbol.Value;
			}
			symbol = Utils.GetCharFromString(reader.GetValue(navButtons + "SymbolNext", ""));
			if (symbol.HasValue)
			{
				theme.SymbolNext = symbol.Value;
			}
			theme.RoundBrowseButtons = reader.GetValue(navButtons + "RoundBrowseButtons", false);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Button, navButtons + @"Button\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.Button, navButtons + @"Button\Hot\");

			// appointments
			string appointment = root + @"Appointment\";
			theme.AppointmentCornerRadius = reader.GetValue(appointment + "AppointmentCornerRadius", 0);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Appointment, appointment + @"Appointment\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.Appointment, appointment + @"Appointment\Hot\");

			// navigation panels
			string navPanels = root + @"NavigationPanels\";
			theme.ShowNavigationPanels = reader.GetValue(navPanels + "ShowNavigationPanels", true);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.NavigationPane, navPanels + @"NavigationPane\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.NavigationPane, navPanels + @"NavigationPane\Hot\");

			// current date
			string currentDate = root + @"CurrentDate\";
			theme.ShowTodayBorder = reader.GetValue(currentDate + "ShowTodayBorder", true);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.Today, currentDate + @"Today\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.Today, currentDate + @"Today\Hot\");

			// time ruler
			string timeRuler = root + @"TimeRuler\";
			if (reader.HasValue(timeRuler + "TimeRulerMinutesFont"))
			{
				theme.TimeRulerMinutesFont = reader.GetFont(timeRuler + "TimeRulerMinutesFont");
			}
			if (reader.HasValue(timeRuler + "TimeRulerFormat2"))
			{
				theme.TimeRulerFormat2 = reader.GetString(timeRuler + "TimeRulerFormat2");
			}
			theme.ShowMinuteLine = reader.GetValue(timeRuler + "ShowMinuteLine", false);

			// day view
			string dayView = root + @"DayView\";
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.CurrentTime, dayView + @"CurrentTime\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.DayViewHeader, dayView + @"DayViewHeader\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.DayViewHeaderSelected, dayView + @"DayViewHeaderSelected\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.DayViewDayName, dayView + @"DayViewDayName\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.DayViewDayName, dayView + @"DayViewDayName\Hot\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.TimeRuler, dayView + @"TimeRuler\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.WorkHour, dayView + @"WorkHour\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.FreeHour, dayView + @"FreeHour\");

			// week view
			string weekView = root + @"WeekView\";
			theme.ShowEndTimeWeekView = reader.GetValue(weekView + "ShowEndTimeWeekView", true);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.WeekDayHeader, weekView + @"WeekDayHeader\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.WeekDayHeader, weekView + @"WeekDayHeader\Hot\");

			// month view
			string monthView = root + @"MonthView\";
			theme.ShowWeekTabs = reader.GetValue(monthView + "ShowWeekTabs", true);
			if (reader.HasValue(monthView + "WeekTabStyle"))
			{
				theme.WeekTabStyle = reader.GetValue<WeekTabStyle>(monthView + "WeekTabStyle", WeekTabStyle.Office2007);
			}
			theme.ShowTimeMonthView = reader.GetValue(monthView + "ShowTimeMonthView", true);
			theme.ShowEndTimeMonthView = reader.GetValue(monthView + "ShowEndTimeMonthView", true);
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.MonthDayHeader, monthView + @"MonthDayHeader\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.MonthDayHeader, monthView + @"MonthDayHeader\Hot\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.WeekTab, monthView + @"WeekTab\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyHotStyle(reader, theme.WeekTab, monthView + @"WeekTab\Hot\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.MonthViewGridHeader, monthView + @"MonthViewGridHeader\");

			// time line view
			string timeLineView = root + @"TimeLineView\";
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.TimeLine, timeLineView + @"TimeLine\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.CurrentTimeVertical, timeLineView + @"CurrentTimeVertical\");
			C1.Win.C1Themes.Shared.ThemeStyleHelper.ApplyStyle(reader, theme.TimeLineRuler, timeLineView + @"TimeLineRuler\");

			// palette
			string palette = root + @"Palette\";
			// Palette colors fall back to Color.Empty when the theme lacks them.
			theme.Palette.AlternateMonth = reader.GetColor(palette + "AlternateMonth", Color.Empty);
			theme.Palette.Border = reader.GetColor(palette + "Border", Color.Empty);
			theme.Palette.FreeHour = reader.GetColor(palette + "FreeHour", Color.Empty);
			theme.Palette.FreeHourBorder = reader.GetColor(palette + "FreeHourBorder", Color.Empty);
			theme.Palette.FreeHourLightBorder = reader.GetColor(palette + "FreeHourLightBorder", Color.Empty);
			theme.Palette.WorkHour = reader.GetColor(palette + "WorkHour", Color.Empty);
			theme.Palette.WorkHourBorder = reader.GetColor(palette + "WorkHourBorder", Color.Empty);
			theme.Palette.WorkHourLightBorder = reader.GetColor(palette + "WorkHourLightBorder", Color.Empty);
			theme.Palette.DayHeaderBorder = reader.GetColor(palette + "DayHeaderBorder", Color.Empty);
			theme.Palette.DayHeaderBackground = reader.GetColor(palette + "DayHeaderBackground", Color.Empty);
			theme.Palette.DayHeaderBackground2 = reader.GetColor(palette + "DayHeaderBackground2", Color.Empty);
			theme.Palette.SelectedSlot = reader.GetColor(palette + "SelectedSlot", Color.Empty);
			theme.Palette.MonthGridBorder = reader.GetColor(palette + "MonthGridBorder", Color.Empty);
			theme.Palette.MonthGridText = reader.GetColor(palette + "MonthGridText", Color.Empty);
			theme.Palette.SelectedDay = reader.GetColor(palette + "SelectedDay", Color.Empty);
			// Two extra colors exist only on this palette type.
			UI.PaletteOffice2016 office2016 = theme.Palette as UI.PaletteOffice2016;
			if (office2016 != null)
			{
				office2016.AccentColor = reader.GetColor(palette + "AccentColor", Color.Empty);
				office2016.TodayColor = reader.GetColor(palette + "TodayColor", Color.Empty);
			}
			// Cached palettes are dropped and rebuilt from the values just set.
			theme.Palettes.Clear();
			theme.UpdatePalette();

			// scroll bars
			if (_view.ThemeScrollBars != null)
			{
				_view.ThemeScrollBars.ApplyScrollBarsStyle(newTheme, "BaseThemeProperties\\ScrollBars");
			}
			_view.ScrollBarElementStyles.StoreScrollBarElementStyles(newTheme, "BaseThemeProperties\\ScrollBars");
			_view.RefreshStyles();
			EndUpdate();
		}

		/// <summary>
		/// Sets a built-in style inside an update bracket and picks the alternate-month color of
		/// the matching predefined palette. Styles not listed in the switch keep the default
		/// palette color.
		/// </summary>
		private void ApplyVisualStyle(UI.VisualStyle style)
		{
			BeginUpdate();
			VisualStyle = style;
			Theme.Palettes.Clear();

			Color paletteColor = UI.Palettes.Office2010DefaultBlue.AlternateMonth;
			switch (VisualStyle)
			{
				case UI.VisualStyle.Office2007Black:
				case UI.VisualStyle.Office2007Silver:
					paletteColor = UI.Palettes.Office2007DefaultBlack.AlternateMonth;
					break;
				case UI.VisualStyle.Office2007Blue:
					paletteColor = UI.Palettes.Office2007DefaultBlue.AlternateMonth;
					break;
				case UI.VisualStyle.Office2010Black:
					paletteColor = UI.Palettes.Office2010DefaultBlack.AlternateMonth;
					break;
			}

			// With no selected group the color goes to the theme; otherwise only the selected
			// group item is recolored.
			if (SelectedGroupItem == null)
			{
				Theme.CurrentPalette = paletteColor;
			}
			else
			{
				SelectedGroupItem.PaletteColor = paletteColor;
			}
			EndUpdate();
		}
		#endregion

		#region Properties
		#region Layout
		/// <summary>
		/// Gets or sets whether the control should use large icons and buttons on embedded dialogs.
		/// </summary>
		[C1Description("LargeButtons", "Determines whether control and embedded dialogs should use large icons and buttons.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[DefaultValue(false)]
		[C1Category("Layout")]
		public bool LargeButtons
		{
			get
			{
				return _largeControl;
			}
			set
			{
				_largeControl = value;
			}
		}

		/// <summary>
		/// Gets or sets height of appointments in the Month, TimeLine and Office 2003 WeekView modes.
		/// </summary>
		[C1Description("AppointmentHeight", "Determines appointment height in Month, TimeLine and Office 2003 Week View modes.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[DefaultValue(-1)]
		[C1Category("Layout")]
		public int AppointmentHeight
		{
			get
			{
				return _appointmentHeight;
			}
			// Repaints only outside BeginInit/EndInit; the new value is stored either way.
			set
			{
				if (_appointmentHeight != value)
				{
					_appointmentHeight = value;
					if (_initialized)
					{
						_view.Refresh();
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets the minimal width of appointments in the TimeLine View mode.
		/// </summary>
		[DefaultValue(-1)]
		[C1Description("MinAppointmentWidth", "Determines the minimal width of appointments in TimeLine view.")]
		[C1Category("Layout")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public int MinAppointmentWidth
		{
			get
			{
				return _minAppointmentWidth;
			}
			// This and the two following minimum widths repaint only while the time-line view is
			// showing.
			set
			{
				if (_minAppointmentWidth != value)
				{
					_minAppointmentWidth = value;
					if (_initialized && _view.Type == ScheduleViewEnum.TimeLineView)
					{
						_view.Refresh();
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets the minimal width of slots in the TimeLine View mode.
		/// </summary>
		[DefaultValue(-1)]
		[C1Description("MinSlotWidth", "Determines the minimal width of slots in TimeLine view.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[C1Category("Layout")]
		public int MinSlotWidth
		{
			get
			{
				return _minSlotWidth;
			}
			set
			{
				if (_minSlotWidth != value)
				{
					_minSlotWidth = value;
					if (_initialized && _view.Type == ScheduleViewEnum.TimeLineView)
					{
						_view.Refresh();
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets the minimal width of day slots in the TimeLine View mode when TimeLineStyle is TimeLineStyleEnum.Days.
		/// </summary>
		[C1Description("MinDaySlotWidth", "Determines the minimal width of day slots in TimeLine view when TimeLineStyle is TimeLineStyleEnum.Days.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[DefaultValue(-1)]
		[C1Category("Layout")]
		public int MinDaySlotWidth
		{
			get
			{
				return _minDaySlotWidth;
			}
			set
			{
				if (_minDaySlotWidth != value)
				{
					_minDaySlotWidth = value;
					if (_initialized && _view.Type == ScheduleViewEnum.TimeLineView)
					{
						_view.Refresh();
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets WeekView style.
		/// </summary>
		[C1Description("WeekViewStyle", "Determines Week View style.")]
		[DefaultValue(WeekViewStyleEnum.Office2007)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[C1Category("Layout")]
		public WeekViewStyleEnum WeekViewStyle
		{
			get
			{
				return _view.WeekViewStyle;
			}
			set
			{
				_view.WeekViewStyle = value;
			}
		}

		/// <summary>
		/// Gets or sets TimeLine style.
		/// </summary>
		[C1Description("TimeLineStyle", "Determines Time Line style.")]
		[C1Category("Layout")]
		[DefaultValue(TimeLineStyleEnum.Hours)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public TimeLineStyleEnum TimeLineStyle
		{
			get
			{
				return _view.TimeLineStyle;
			}
			set
			{
				_view.TimeLineStyle = value;
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show the title panel.
		/// </summary>
		[C1Description("ShowTitle", "Determines whether control shows the title panel.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[C1Category("Layout")]
		[DefaultValue(true)]
		public bool ShowTitle
		{
			get
			{
				return _hideHeaderLabel;
			}
			// The same value also sets the header's Visible property.
			set
			{
				if (_hideHeaderLabel != value)
				{
					_hideHeaderLabel = _header.Visible = value;
					_header.Refresh();
				}
			}
		}

		/// <summary>
		/// Gets or sets current view.
		/// </summary>
		[DefaultValue(ScheduleViewEnum.DayView)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[C1Category("Layout")]
		[C1Description("ViewType", "Determines currently displayed view.")]
		public ScheduleViewEnum ViewType
		{
			get
			{
				return _view.Type;
			}
			set
			{
				_view.Type = value;
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show working hours only in Day, TimeLine and WeekView modes.
		/// </summary>
		[DefaultValue(false)]
		[C1Description("ShowWorkTimeOnly", "Determines whether the control shows only working hours in Day and TimeLine views.")]
		[C1Category("Layout")]
		public bool ShowWorkTimeOnly
		{
			get
			{
				return _showWorkTimeOnly;
			}
			// This and the following layout flags keep a local copy and push the value into the
			// matching internal setter of the view.
			set
			{
				_showWorkTimeOnly = value;
				_view.ShowWorkTimeOnlyInternal = value;
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show All-Day area in a Day View.
		/// </summary>
		[C1Description("ShowAllDayArea", "Determines whether the control shows All-Day area in a Day View.")]
		[DefaultValue(true)]
		[C1Category("Layout")]
		public bool ShowAllDayArea
		{
			get
			{
				return _showAllDayArea;
			}
			set
			{
				_showAllDayArea = value;
				_view.ShowAllDayAreaInternal = value;
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show weekends in a Month View.
		/// </summary>
		[C1Category("Layout")]
		[C1Description("ShowWeekends", "Determines whether the control shows weekends in a Month View.")]
		[DefaultValue(true)]
		public bool ShowWeekends
		{
			get
			{
				return _showWeekends;
			}
			set
			{
				_showWeekends = value;
				_view.ShowWeekendsInternal = value;
			}
		}

		/// <summary>
		/// Gets or sets content of week tabs in the month view mode.
		/// </summary>
		[C1Description("WeekTabFormat", "Determines the content of week tabs in the month view mode.")]
		[DefaultValue(typeof(WeekTabFormat), "Floating")]
		[C1Category("Layout")]
		public WeekTabFormat WeekTabFormat
		{
			get
			{
				return _weekTabFormat;
			}
			set
			{
				_weekTabFormat = value;
				_view.WeekTabFormatInternal = value;
			}
		}
		#endregion
		#region Behavior
		/// <summary>
		/// Gets or sets actions allowed to the end-user.
		/// </summary>
		[Editor(typeof(C1.Design.FlagsUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[C1Description("EditOptions", "Determines which actions are allowed to the end-user.")]
		[C1Category("Behavior")]
		[DefaultValue(EditOptions.All)]
		public EditOptions EditOptions
		{
			get
			{
				return _view.EditOptions;
			}
			set
			{
				_view.EditOptions = value;
			}
		}

		/// <summary>
		/// Gets or sets the value determining whether the control shows context menu.
		/// </summary>
		[C1Description("ShowContextMenu", "Determines whether the control shows context menu.")]
		[DefaultValue(true)]
		[C1Category("Behavior")]
		public bool ShowContextMenu
		{
			get
			{
				return _contextMenu;
			}
			// Turning the menu off strips this control's items at once. Turning it on adds nothing
			// until the next opening rebuilds the menu.
			set
			{
				if (_contextMenu != value)
				{
					_contextMenu = value;
					if (!value)
					{
						this.DisposeContextMenu();
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets the context menu associated with the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public override System.Windows.Forms.ContextMenuStrip ContextMenuStrip
		{
			get { return base.ContextMenuStrip; }
			// Null is replaced by a fresh empty strip, so after any assignment
			// base.ContextMenuStrip is non-null and carries the opening and click handlers.
			set
			{
				if (value == null)
				{
					base.ContextMenuStrip.Opening -= OnContextMenuOpening;
					base.ContextMenuStrip.ItemClicked -= ContextMenuItemClicked;

					value = new System.Windows.Forms.ContextMenuStrip();
				}

				base.ContextMenuStrip = value;

				if (base.ContextMenuStrip != null)
				{
					base.ContextMenuStrip.Opening += OnContextMenuOpening;
					base.ContextMenuStrip.ItemClicked += ContextMenuItemClicked;
				}
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show appointment tooltips.
		/// </summary>
		[C1Description("ShowAppointmentToolTip", "Determines whether the control shows appointment tooltips.")]
		[DefaultValue(true)]
		[C1Category("Behavior")]
		public bool ShowAppointmentToolTip
		{
			get
			{
				return _view.ShowToolTips;
			}
			set
			{
				_view.ShowToolTips = value;
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show appointment status in Day, WorkingWeek, Week and TimeLine views.
		/// </summary>
		[C1Description("ShowAppointmentStatus", "Determines whether the control shows appointment status in Day, WorkingWeek, Week and TimeLine views.")]
		[C1Category("Behavior")]
		[DefaultValue(true)]
		public bool ShowAppointmentStatus
		{
			get
			{
				return _appointmentStatus;
			}
			set
			{
				_appointmentStatus = value;
			}
		}

		/// <summary>
		/// Gets or sets whether the control should show a reminder form.
		/// </summary>
		[DefaultValue(true)]
		[C1Category("Behavior")]
		[C1Description("ShowReminderForm", "Determines whether the control shows the reminder form.")]
		public bool ShowReminderForm
		{
			get
			{
				return _reminders;
			}
			// A change to true creates the reminder form once the control is initialized; a change
			// to false closes and disposes it. Setting true again while already true shows an
			// existing form that still holds reminders.
			set
			{
				if (_reminders != value)
				{
					_reminders = value;
					if (value && _initialized)
					{
						InitReminders();
					}
					if (!value && _reminderForm != null)
					{
						_reminderForm.Close();
						_reminderForm.Dispose();
						_reminderForm = null;
					}

				}
				else
				{
					if (value && _reminderForm != null
						&& !_reminderForm.IsDisposed && _reminderForm._reminders.Count > 0)
					{
						_reminderForm.Show();
					}
				}
			}
		}

		/// <summary>
		/// Gets CalendarInfo object.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[C1Description("CalendarInfo", "The CalendarInfo object.")]
		[C1Category("Behavior")]
		public C1.C1Schedule.CalendarInfo CalendarInfo
		{
			get
			{
				return _schedule.Info;
			}
		}

		/// <summary>
		/// Gets C1ScheduleStorage object.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[C1Category("Data")]
		[C1Description("DataStorage", "The C1ScheduleStorage object.")]
		public C1.C1Schedule.C1ScheduleStorage DataStorage
		{
			get
			{
				return _schedule;
			}
		}
		#endregion

		#region Unbound
		/// <summary>
		/// Gets the list of the days which are highlighted in the mini-calendar.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public C1.C1Schedule.DateList BoldedDates
		{
			get
			{
				return _schedule.Days.SelectedDates;
			}
		}

		/// <summary>
		/// Gets the list of predefined locations.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public List<string> Locations
		{
			get
			{
				return _locations;
			}
		}

		/// <summary>
		/// Gets the list of currently selected dates.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DateTime[] SelectedDates
		{
			get
			{
				return _selectedDates.ToArray();
			}
		}

		/// <summary>
		/// Gets or sets currently selected date.
		/// </summary>
		[C1Description("CurrentDate", "The currently selected date.")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DateTime CurrentDate
		{
			get
			{
				return _currentDate;
			}
			// Internal because a change recomputes SelectedInterval and may raise
			// SelectedIntervalChanged.
			internal set
			{
				if (_currentDate != value)
				{
					_currentDate = value;
					SelectedIntervalChange();
				}
			}
		}

		/// <summary>
		/// Gets or sets the end of the current selection.
		/// </summary>
		internal DateTime SelectionEnd
		{
			get
			{
				return _selectionEnd;
			}
			set
			{
				if (_selectionEnd != value)
				{
					_selectionEnd = value;
					SelectedIntervalChange();
				}
			}
		}

		/// <summary>
		/// Puts the two ends in order into _selectedInterval. When CurrentDate is the later end,
		/// the interval is widened to include its own cell: one day in day-like views or when both
		/// ends are distinct midnights, one TimeScale step in time-like views, and nothing in
		/// month-like views. Example: CurrentDate 14:00, other end 13:00, a 30-minute TimeScale and
		/// a time-like view give 13:00 to 14:30.
		/// </summary>
		private void SelectedIntervalChange()
		{
			DateTime start, end;
			if (_selectionEnd > _currentDate)
			{
				start = _currentDate;
				end = _selectionEnd;
			}
			else
			{
				start = _selectionEnd;
				end = _currentDate;

				if (!_view.IsMonthViewLike)
				{
					if (!_view.IsTimeLikeView || (start.Date == start && end.Date == end && end != start))
					{
						end = end.AddDays(1);
					}
					else
					{
						end = end.Add(CalendarInfo.TimeScale);
					}
				}
			}

			if (_selectedInterval.Start != start || _selectedInterval.End != end)
			{
				_selectedInterval.Start = start;
				_selectedInterval.End = end;
				// SelectedIntervalChanged is raised only when an end actually moved and neither
				// initialization nor an update is running.
				if (_initialized && !_initializing)
				{
					this.OnSelectedIntervalChanged(new SelectedIntervalChangedEventArgs(_selectedInterval));
				}
			}
		}

		/// <summary>
		/// Clamps the interval to the calendar's FirstDate..LastTime and writes both ends without
		/// the property setters, so SelectedIntervalChange runs once. A start before FirstDate is
		/// raised to FirstDate; if end then lies before it, end becomes one TimeScale step or one
		/// day later. Only one side is clamped per call.
		/// </summary>
		internal void SetVisibleInterval(DateTime start, DateTime end)
		{
			if (start < CalendarInfo.FirstDate)
			{
				start = CalendarInfo.FirstDate;
				if (end < start)
				{
					end = _view.IsTimeLikeView ? start.Add(this.CalendarInfo.TimeScale) : start.AddDays(1);
				}
			}
			else if (end > CalendarInfo.LastTime)
			{
				end = CalendarInfo.LastTime;
				if (end < start)
				{
					start = _view.IsTimeLikeView ? end.Add(this.CalendarInfo.TimeScale.Negate()) : CalendarInfo.LastDate;
				}
			}
			_currentDate = start;
			_selectionEnd = end;
			this.SelectedIntervalChange();
		}

		/// <summary>
		/// Gets the currently selected interval.
		/// </summary>
		[C1Description("SelectedInterval", "The currently selected time interval.")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TimeInterval SelectedInterval
		{
			get
			{
				return _selectedInterval;
			}
		}

		#endregion

		#region Selection
		/// <summary>
		/// Gets the list of currently selected appointments.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[C1Description("SelectedAppointments", "The list of currently selected appointments.")]
		public AppointmentList SelectedAppointments
		{
			get
			{
				return _selectedAppointments;
			}
		}

		#endregion
		#region Printing

		/// <summary>
		/// Gets the container for information related to printing the schedule.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[C1Description("Printing.PrintInfo", "Information related to printing the schedule.")]
		[C1Category("Printing")]
		public C1.C1Schedule.Printing.PrintInfo PrintInfo
		{
			get
			{
				return _printInfo;
			}
		}

		#endregion
		#region Unused

		/// <summary>
		/// Gets or sets whether the control accepts dropped data.
		/// </summary>
		[C1Description("AllowDrop", "Determines whether the control accepts dropped data.")]
		[C1Category("Behavior")]
		public override bool AllowDrop
		{
			get
			{
				return base.AllowDrop;
			}
			set
			{
				_view.AllowDrop = base.AllowDrop = value;
			}
		}

		#endregion
		#region Scrolling
		/// <summary>
		/// Gets or sets the scroll position of the schedule view.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public Point ScrollPosition
		{
			get
			{
				return _view.ScrollPositionInternal;
			}
			set
			{
				_view.ScrollPositionInternal = value;
			}
		}

		/// <summary>
		/// Gets the size of the scrollable area of the schedule view.
		/// </summary>
		[Browsable(false)]
		public Size ScrollSize
		{
			get
			{
				return _view.ScrollSizeInternal;
			}
		}

		/// <summary>
		/// Gets the scrollable rectangle of the schedule view.
		/// </summary>
		[Browsable(false)]
		public Rectangle ScrollableRectangle
		{
			get
			{
				return _view.ScrollableRectangleInternal;
			}
		}
		#endregion
		#region Internal
		/// <summary>
		/// Gets the timetable view.
		/// </summary>
		internal ScheduleControl View
		{
			get
			{
				return _view;
			}
		}

		internal bool IsInitialized
		{
			get
			{
				return _initialized;
			}
		}
		#endregion
		#endregion
		#region Methods
		#region Public

		/// <summary>
		/// Returns the time coordinate of the schedule at the specified point.
		/// </summary>
		/// <param name="location">The <see cref="System.Drawing.Point"/> which specifies the point of interest.</param>
		/// <returns>Returns the time coordinate of the schedule at the specified point.</returns>
		public DateTime GetDateTimeAtPoint(Point location)
		{
			// location is in screen coordinates; outside the view the current date is returned
			// instead.
			DateTime t = GetDateTime(location);
			if (t != DateTime.MinValue)
			{
				return t;
			}
			return this.CurrentDate;
		}

		/// <summary>
		/// Returns DateTime.MinValue to mean "no time here" when the screen point is outside the
		/// view. The Y coordinate is shifted by the view's vertical scroll position before the view
		/// maps the point to a time.
		/// </summary>
		internal DateTime GetDateTime(Point p)
		{
			Point rel = this.PointToClient(p);
			if (_view.Bounds.IntersectsWith(new Rectangle(rel, new Size(1, 1))))
			{
				rel = _view.PointToClient(p);
				rel.Y -= ((C1.Framework.ScrollableControl)_view).ScrollPosition.Y;
				return _view.GetDateTime(rel);
			}
			return DateTime.MinValue;
		}

		/// <summary>
		/// Returns the appointment object which is located at the specific point of the schedule or null if there is none.
		/// </summary>
		/// <param name="location">The <see cref="System.Drawing.Point"/> which specifies the point of interest.</param>
		/// <returns></returns>
		public Appointment GetAppointmentAtPoint(Point location)
		{
			// location is in screen coordinates; GetUnderlyingElement already turns hits inside an
			// appointment into the appointment element.
			Element e = GetUnderlyingElement(location);
			if (e is UI.AppointmentElement)
			{
				return ((UI.AppointmentElement)e).GetAppointment();
			}
			return null;
		}

		/// <summary>
		/// Shows the schedule object on the specified date.
		/// </summary>
		/// <param name="date">The date to show.</param>
		public void GoToDate(DateTime date)
		{
			// Ignored between BeginInit and EndInit. Out-of-range dates snap to LastDate or
			// FirstDate; in-range dates lose their time of day.
			if (!_initialized)
			{
				return;
			}

			if (date > CalendarInfo.LastTime)
			{
				date = CalendarInfo.LastDate;
			}
			else if (date < CalendarInfo.FirstDate)
			{
				date = CalendarInfo.FirstDate;
			}
			else
			{
				date = date.Date;
			}

			_view.GoToDate(date);
			_header.Refresh();
		}

		/// <summary>
		/// Ensures TimeLine and Day views show the specific time
		/// </summary>
		/// <param name="time"></param>
		public void EnsureVisibleTime(TimeSpan time)
		{
			_view.EnsureVisibleTime(time);
		}

		/// <summary>
		/// Shows the schedule object with the specified view and dates.
		/// </summary>
		/// <param name="dates">The array of dates to display in the schedule.</param>
		public void ShowDates(DateTime[] dates)
		{
			ShowDates(dates, null);
		}

		/// <summary>
		/// Shows the schedule object with the specified view and dates.
		/// </summary>
		/// <param name="dates">The array of dates to display in the schedule.</param>
		/// <param name="view">The view to use for date display.</param>
		public void ShowDates(DateTime[] dates, ScheduleViewEnum? view)
		{
			if (!_initialized)
			{
				return;
			}

			_view.SetInterval(dates, view, true);
		}

		/// <summary>
		/// Displays the export file dialog and performs export operation.
		/// </summary>
		/// <param name="parameter">The appointment the export dialog should be prefilled with, or null to create a blank dialog.</param>
		/// <param name="dialogTitle">The export dialog title.</param>
		public void Export(object parameter, string dialogTitle)
		{
			// Shows a save dialog preselected from Settings.DefaultFileFormat and derives the
			// format from the chosen file's extension. BeforeExport may then cancel or replace the
			// data. Finally it writes either a list of appointments or the whole storage.
			using (SaveFileDialog dialog = new SaveFileDialog())
			{
				dialog.DereferenceLinks = true;
				dialog.Title = (dialogTitle);
				dialog.RestoreDirectory = true;

				Appointment app;
				dialog.FileName = "C1Schedule";
				if((app = parameter as Appointment) != null)
				{
					dialog.FileName = app.GetDisplayText();
				}

				dialog.AddExtension = true;
				// FilterIndex is 1-based: 1 is Xml, 2 iCal and 3 Binary, matching the switch
				// below.
				dialog.Filter = "Xml (*.xml)|*.xml|iCal (*.ics)|*.ics|Binary (*.dat)|*.dat" ;

				switch (this.Settings.DefaultFileFormat)
				{
					case FileFormatEnum.iCal:
						dialog.FilterIndex = 2;
						break;
					case FileFormatEnum.Binary:
						dialog.FilterIndex = 3;
						break;
					default:
						dialog.FilterIndex = 1;
						break;
				}

				dialog.SupportMultiDottedExtensions = true;

				if (dialog.ShowDialog() != DialogResult.OK)
				{
					return;
				}
				FileFormatEnum format = FileFormatEnum.XML;

				string extension = System.IO.Path.GetExtension(dialog.FileName).ToLower();
				string fileName = dialog.FileName;
				switch(extension)
				{
					case ".xml":
						format = FileFormatEnum.XML;
						break;
					case ".ics":
						format = FileFormatEnum.iCal;
						break;
					case ".dat":
						format = FileFormatEnum.Binary;
						break;
					// An unknown extension takes its format from the selected filter and gets that
					// filter's extension appended. Example: "plan.txt" saved with the iCal filter
					// is written as "plan.txt.ics".
					default:
						switch(dialog.FilterIndex)
						{
							case 1:
								format = FileFormatEnum.XML;
								if(!fileName.EndsWith(".xml"))
								{
									fileName += ".xml";
								}
								break;
							case 2:
								format = FileFormatEnum.iCal;
								if (!fileName.EndsWith(".ics"))
								{
									fileName += ".ics";
								}
								break;
							case 3:
								format = FileFormatEnum.Binary;
								if (!fileName.EndsWith(".dat"))
								{
									fileName += ".dat";
								}
								break;
						}
						break;
				}

				ExchangeEventArgs eea = new ExchangeEventArgs(parameter, format);
				this.OnBeforeExport(this, eea);

				if (eea.Cancel)
				{
					return;
				}

				// A single appointment, passed in or set by a handler, is wrapped in a one-item
				// list. Data that is not a list of appointments exports the whole storage.
				app = eea.Data as Appointment;
				if (app != null)
				{
					List<Appointment> coll = new List<Appointment>();
					coll.Add(app);
					eea.Data = coll;
				}

				IList<Appointment> list = eea.Data as IList<Appointment>;
				if (list != null)
				{
					_schedule.Export(fileName, list, format);
				}
				else
				{
					_schedule.Export(fileName, format);
				}
			}
		}

		/// <summary>
		/// Displays the import file dialog and performs import operation.
		/// </summary>
		/// <param name="dialogTitle">The import dialog title.</param>
		public void Import(string dialogTitle)
		{
			// Unrecognised extensions, such as files picked through All Files, are read as XML.
			using (OpenFileDialog dialog = new OpenFileDialog())
			{
				dialog.RestoreDirectory = true;
				dialog.DereferenceLinks = true;
				dialog.Title = (dialogTitle);
				dialog.Filter = "Xml (*.xml)|*.xml|iCal (*.ics)|*.ics|Binary (*.dat)|*.dat|All Files (*.*)|*.*" ;

				switch (this.Settings.DefaultFileFormat)
				{
					case FileFormatEnum.iCal:
						dialog.FilterIndex = 2;
						break;
					case FileFormatEnum.Binary:
						dialog.FilterIndex = 3;
						break;
					default:
						dialog.FilterIndex = 1;
						break;
				}

				if (dialog.ShowDialog() != DialogResult.OK)
				{
					return;
				}

				string extension = System.IO.Path.GetExtension(dialog.FileName).ToLower();

				FileFormatEnum format = FileFormatEnum.XML;
				switch(extension)
				{
					case ".xml":
						format = FileFormatEnum.XML;
						break;
					case ".ics":
						format = FileFormatEnum.iCal;
						break;
					case ".dat":
						format = FileFormatEnum.Binary;
						break;
				}

				// The update bracket holds back regrouping and view refresh until EndUpdate, which
				// runs even when the import fails. A failure is reported in a warning box and
				// otherwise swallowed.
				try
				{
					this.BeginUpdate();
					_schedule.Import(dialog.FileName, format);
				}
				catch
				{
					MessageBox.Show(Strings.MiscStrings.Item("ImportError", CalendarInfo.CultureInfo), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
				finally
				{
					this.EndUpdate();
				}
			}
		}

		/// <summary>
		/// Without in-place editing, creation goes through the appointment dialog. Otherwise the
		/// appointment is added at once, made the only selection and opened for in-place editing in
		/// the view.
		/// </summary>
		internal void BaseCreateAppointment(bool allDay)
		{
			if ((EditOptions & EditOptions.AllowInplaceEdit) == 0)
			{
				CreateAppointment(allDay, false);
				return;
			}

			Appointment app = new Appointment();
			this.InitAppointment(app, allDay);
			if (OnBeforeAppointmentCreate(app))
			{
				_appointments.Add(app);
				SelectAppointment(app, false);
				_view.EditFirst(app);
			}
		}

		/// <summary>
		/// Starts from the selected interval. In views that are neither month-like nor time-like, a
		/// selection of at most one day becomes one TimeScale slot at the calendar's day start.
		/// Example: StartDayTime 8:00 and a 30-minute TimeScale turn a whole-day selection into
		/// 8:00 to 8:30. All-day requests keep the selection and set AllDayEvent.
		/// </summary>
		private void InitAppointment(Appointment app, bool allDay)
		{
			app.Start = _selectedInterval.Start;
			app.End = _selectedInterval.End;

			if (allDay)
			{
				app.AllDayEvent = true;
			}
			else
			{
				if (!_view.IsMonthViewLike && !_view.IsTimeLikeView)
				{
					if (app.Duration.TotalDays <= 1)
					{
						app.Start = app.Start.Date.Add(CalendarInfo.StartDayTime);
						app.Duration = CalendarInfo.TimeScale;
					}
				}
			}

			// The parent collection is set without adding the appointment, so the caller decides
			// whether it is stored.
			app.ParentCollection = _appointments;
			// When a group item is selected, its owner becomes a group member of the new
			// appointment.
			if (SelectedGroupItem != null)
			{
				app.UpdateGroupMember(SelectedGroupItem.Owner, null, GroupBy);
			}

			app.ReminderSet = this.Settings.SetReminder;
			app.ReminderTimeBeforeStart = this.Settings.ReminderTimeBeforeStart;
		}

		/// <summary>
		/// Displays the Appointment form to enter the new appointment.
		/// </summary>
		public void CreateAppointment()
		{
			CreateAppointment(false, false);
		}

		/// <summary>
		/// Displays the Appointment form to enter the new event.
		/// </summary>
		public void CreateAllDayEvent()
		{
			CreateAppointment(true, false);
		}

		/// <summary>
		/// Displays the Appointment form to enter the new recurring event.
		/// </summary>
		public void CreateReccuringAllDayEvent()
		{
			CreateAppointment(true, true);
		}

		/// <summary>
		/// Displays the Appointment form to enter the new recurring appointment.
		/// </summary>
		public void CreateReccuringAppointment()
		{
			CreateAppointment(false, true);
		}

		/// <summary>
		/// Both BeforeAppointmentCreate and BeforeAppointmentShow must allow it; the dialog is
		/// shown modeless.
		/// </summary>
		private void CreateAppointment(bool allDay, bool reccuring)
		{
			Appointment app = new Appointment();
			this.InitAppointment(app, allDay);
			if (OnBeforeAppointmentCreate(app) && this.OnBeforeAppointmentShow(this, app))
			{
				AppointmentForm form = new AppointmentForm(this, app, reccuring, true);
				form.Show();
			}
		}

		/// <summary>
		/// Finds an open appointment dialog started for this same appointment and raises it, so the
		/// editing methods reuse that dialog instead of opening a second one.
		/// </summary>
		internal bool BringToFront(Appointment initialAppointment)
		{
			foreach(Form form in Application.OpenForms)
			{
				if (form is AppointmentForm && ((AppointmentForm)form)._initialAppointment == initialAppointment)
				{
					form.BringToFront();
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// Displays the Appointment form to edit the specified appointment.
		/// </summary>
		/// <param name="appointment">The <see cref="Appointment"/> object to edit.</param>
		public void EditRecurrence(Appointment appointment)
		{
			// Occurrences and exceptions are redirected to their master, so the whole series is
			// edited.
			if (appointment.RecurrenceState == RecurrenceStateEnum.Exception ||
				appointment.RecurrenceState == RecurrenceStateEnum.Occurrence)
			{
				appointment = appointment.ParentRecurrence;
			}

			if (BringToFront(appointment))
			{
				return;
			}

			if (!OnBeforeAppointmentShow(this, appointment))
			{
				return;
			}

			AppointmentForm form = new AppointmentForm(this, appointment, true);
			form.Show();
			form.BringToFront();
		}

		/// <summary>
		/// Displays the Appointment form to edit the specified appointment.
		/// </summary>
		/// <param name="app">The <see cref="Appointment"/> object to edit.</param>
		public void EditAppointment(Appointment app)
		{
			if (BringToFront(app))
			{
				return;
			}

			if (!OnBeforeAppointmentShow(this, app))
			{
				return;
			}

			// For an occurrence or exception, the user chooses between that item and the whole
			// series; cancelling the question opens nothing.
			if (app.RecurrenceState == RecurrenceStateEnum.Exception ||
				app.RecurrenceState == RecurrenceStateEnum.Occurrence)
			{
				string subject = app.Subject;
				// Subjects longer than 10 characters are cut to 7 plus an ellipsis: "Weekly
				// planning" becomes "Weekly ...".
				subject = subject.Length > 10 ? subject.Substring(0,7)+"..." : subject;
				QEditForm qem = new QEditForm(this, string.Format(Strings.MiscStrings.Item("OpenSeries", CalendarInfo.CultureInfo), subject));
				if(qem.ShowDialog() == DialogResult.OK)
				{
					if(qem.All)
					{
						app = app.ParentRecurrence;
						if (BringToFront(app))
						{
							return;
						}
					}
				}
				else
				{
					return;
				}
			}
			AppointmentForm af = new AppointmentForm(this, app);
			af.Show();
			af.BringToFront();
		}

		/// <summary>
		/// Removes the appointment without display dialog.
		/// </summary>
		/// <param name="app">The appointment to remove.</param>
		public void RemoveAppointment(Appointment app)
		{
			// Suppresses the per-change event during the removal and raises
			// SelectedAppointmentsChanged once afterwards, even if the removal was refused.
			_fireChangedEvent = false;
			RemoveAppointmentInternal(app);
			this.OnSelectedAppointmentsChanged(new SelectedAppointmentsChangedEventArgs(_selectedAppointments));
			_fireChangedEvent = true;
		}

		/// <summary>
		/// Checks BeforeAppointmentDelete, which also needs AllowAppointmentDelete. For recurring
		/// members it asks whether to remove the occurrence or the series, then closes dialogs of
		/// the target and deletes it.
		/// </summary>
		internal void RemoveAppointmentInternal(Appointment app)
		{
			if (!this.OnBeforeAppointmentDelete(this, app))
			{
				return;
			}

			if(app.RecurrenceState == RecurrenceStateEnum.Exception ||
				app.RecurrenceState == RecurrenceStateEnum.Occurrence)
			{
				string subject = app.Subject;
				subject = subject.Length > 10 ? subject.Substring(0,7)+"..." : subject;
				QRemoveForm qrm = new QRemoveForm(this, string.Format(Strings.MiscStrings.Item("RemoveSeries", CalendarInfo.CultureInfo), subject));
				if(qrm.ShowDialog() == DialogResult.OK)
				{
					if(qrm.All)
					{
						app = app.ParentRecurrence;
					}
				}
				else
				{
					return;
				}
			}

			// Dialogs bound to the appointment or to its master are closed before the delete.
			CloseAppointmentForms(app);

			app.Delete();
		}

		private void CloseAppointmentForms(Appointment app)
		{
			// Backward loop because Close removes forms from OpenForms.
			for (int i = Application.OpenForms.Count - 1; i >= 0; i--)
			{
				AppointmentForm af = Application.OpenForms[i] as AppointmentForm;
				if (af != null && af.Schedule == this)
				{
					Appointment form = af._initialAppointment;
					if (form != null && (form == app || form == app.ParentRecurrence))
					{
						af.Close();
					}
				}
			}
		}

		/// <summary>
		/// Removes every selected appointment. If the selection shrinks by more than one during a
		/// deletion, the bounds check skips indexes that no longer exist. One event with null
		/// arguments ends the batch.
		/// </summary>
		internal void RemoveAppointments()
		{
			_fireChangedEvent = false;
			for (int i = _selectedAppointments.Count - 1; i >= 0; i--)
			{
				if (i < _selectedAppointments.Count)
				{
					RemoveAppointmentInternal(_selectedAppointments[i]);
				}
			}
			this.OnSelectedAppointmentsChanged(new SelectedAppointmentsChangedEventArgs(null));
			_fireChangedEvent = true;
		}

		/// <summary>
		/// Changes the selection state of the specified appointment.
		/// </summary>
		/// <param name="appointment">The appointment to select.</param>
		/// <param name="extendSelection">If true, the appointment selection state is preserved.</param>
		public void SelectAppointment(Appointment appointment, bool extendSelection)
		{
			SelectAppointment(appointment, true, extendSelection);
		}

		/// <summary>
		/// Moves the selection to the next or previous appointment of the selected group within the
		/// selected days. The search window runs from the first selected date to the day after the
		/// last one. Moving forward starts the window at the current appointment's start; moving
		/// back ends it at the current appointment's end.
		/// </summary>
		internal void SelectDay(bool next)
		{
			Appointment current, target;
			if (_selectedAppointments.Count > 0)
			{
				current = _selectedAppointments[0];
			}
			else
			{
				current = null;
			}

			DateTime d0 = SelectedDates[0];
			DateTime d1 = SelectedDates[SelectedDates.Length - 1].AddDays(1);
			if (next)
			{
				d0 = current == null ? _selectedInterval.Start : current.Start;
			}
			else
			{
				d1 = current == null ? _selectedInterval.Start.Add(this.CalendarInfo.TimeScale) : current.End;
			}

			target = null;

			// With no group selected, the first visible group item is selected so there is an
			// owner to search.
			if (_selectedGroupItem == null)
			{
				this.SelectedGroupItem = _visibleGroupItems[0];
			}

			AppointmentList list = _appointments.GetOccurrences(_selectedGroupItem.Owner, _groupBy, d0, d1, true);

			if (list.Count > 0)
			{
				if (_view.IsTimeLikeView)
				{
					// In time-like views only appointments starting inside the window count; the
					// loop runs backward for RemoveAt.
					for (int i = list.Count - 1; i >= 0; i--)
					{
						if (list[i].Start < d0 || list[i].Start > d1)
						{
							list.RemoveAt(i);
						}
					}
				}

				if (list.Count == 0)
				{
					return;
				}

				// Sorted with AppointmentComparison, so next and previous follow start time, then
				// subject.
				list.Sort(this.AppointmentComparison);
				// Without a current appointment, the first or last one in the window is taken.
				// With one, its neighbour is taken, or nothing at either end of the list.
				if (current == null)
				{
					target = next ? list[0] : list[list.Count - 1];
				}
				else if (list.Count > 1)
				{
					if (next)
					{
						for (int i = 0; i < list.Count; i++)
						{
							if (list[i] == current && i < list.Count - 1)
							{
								target = list[i + 1];
								break;
							}
						}
					}
					else
					{
						for (int i = list.Count - 1; i >= 0; i--)
						{
							if (list[i] == current && i > 0)
							{
								target = list[i - 1];
								break;
							}
						}
					}
				}
			}

			if (target != null)
			{
				_view.ClearAppointmentActive();
				_view.EnsureVisible(target);
				SelectAppointment(target, true, false);
			}
			else if (current != null)
			{
				// Nothing further in that direction, so focus returns to the current appointment.
				_view.FocusFirst(null, current);
			}
		}

		/// <summary>
		/// overRule true selects, either adding to or replacing the selection according to
		/// extendSelection; false deselects. View refresh is suspended around the change, and the
		/// event fires only when the set changed. Replacing counts as a change unless the
		/// appointment was already the only selection.
		/// </summary>
		internal void SelectAppointment(Appointment appointment, bool overRule, bool extendSelection)
		{
			_view.BeginRefresh();
			bool changed = false;
			if(overRule)
			{
				if(extendSelection)
				{
					if(!_selectedAppointments.Contains(appointment))
					{
						changed = true;
						_selectedAppointments.Add(appointment);
					}
				}
				else
				{
					if(!_selectedAppointments.Contains(appointment))
					{
						changed = true;
					}
					else
					{
						if (_selectedAppointments.Count > 1)
						{
							changed = true;
						}
					}
					_selectedAppointments.Clear();
					_selectedAppointments.Add(appointment);
				}
			}
			else
			{
				if(_selectedAppointments.Contains(appointment))
				{
					changed = true;
					_selectedAppointments.Remove(appointment);
				}
			}
			_view.EndRefresh();
			if(changed)
			{
				this.OnSelectedAppointmentsChanged(new SelectedAppointmentsChangedEventArgs(_selectedAppointments));
			}
		}

		/// <summary>
		/// Locks the schedule control preventing repainting.
		/// </summary>
		public void BeginUpdate()
		{
			// Only sets the flag; nothing is rebuilt until EndUpdate.
			_initializing = true;
		}

		/// <summary>
		/// Unlocks the scheduler control.
		/// </summary>
		public void EndUpdate()
		{
			// EndUpdate always rebuilds groups, recurrence data, locations and the time scale,
			// even when no BeginUpdate came before it.
			_initializing = false;
			ResetInitialElementState(true);
		}

		#endregion
		#endregion
		#region Helpers

		#region overrides
		#region ISupportInitialize Members
		/// <summary>
		/// Controls created without ISupportInitialize finish initialization here when the handle
		/// first appears, which is also when storage events get subscribed. A reminder form is
		/// created each time a handle is created while ShowReminderForm is on.
		/// </summary>
		protected override void OnHandleCreated(EventArgs e)
		{
			if (!_initDone)
			{
				((ISupportInitialize)this).EndInit();
			}

			if (ShowReminderForm)
			{
				InitReminders();
			}

			base.OnHandleCreated (e);
		}

		/// <summary>
		/// Starts batch initialization for the control and for each sub-storage, and enters update
		/// mode; EndInit closes both.
		/// </summary>
		void ISupportInitialize.BeginInit()
		{
			_initialized = false;
			((ISupportInitialize)DataStorage.AppointmentStorage).BeginInit();
			((ISupportInitialize)DataStorage.CategoryStorage).BeginInit();
			((ISupportInitialize)DataStorage.ContactStorage).BeginInit();
			((ISupportInitialize)DataStorage.LabelStorage).BeginInit();
			((ISupportInitialize)DataStorage.OwnerStorage).BeginInit();
			((ISupportInitialize)DataStorage.ResourceStorage).BeginInit();
			((ISupportInitialize)DataStorage.StatusStorage).BeginInit();
			BeginUpdate();
		}

		void ISupportInitialize.EndInit()
		{
			((ISupportInitialize)DataStorage.AppointmentStorage).EndInit();
			((ISupportInitialize)DataStorage.CategoryStorage).EndInit();
			((ISupportInitialize)DataStorage.ContactStorage).EndInit();
			((ISupportInitialize)DataStorage.LabelStorage).EndInit();
			((ISupportInitialize)DataStorage.OwnerStorage).EndInit();
			((ISupportInitialize)DataStorage.ResourceStorage).EndInit();
			((ISupportInitialize)DataStorage.StatusStorage).EndInit();

			// Sub-storages have finished their own initialization at this point; a Transparent
			// back color is now resolved to the theme color.
			UpdateBackColor();

			// First completion only: localize print style names and subscribe to appointment,
			// reminder and label events.
			if (!_initDone)
			{
				_initialized = true;
				_initDone = true;

				foreach (C1.C1Schedule.Printing.PrintStyle style in PrintInfo.PrintStyles)
				{
					style.DisplayName = Strings.PrintingStrings.TryFindValue(style.Description, CalendarInfo.CultureInfo);
				}

				_appointments.AppointmentAdded += AppointmentStorage_AppointmentAdded;
				_appointments.AppointmentChanged += AppointmentStorage_AppointmentChanged;
				_appointments.AppointmentCustomAction += AppointmentStorage_AppointmentCustomAction;
				_appointments.AppointmentRecurrenceStateChanged += AppointmentStorage_AppointmentRecurrenceStateChanged;
				_appointments.AppointmentRemoved += AppointmentStorage_AppointmentRemoved;
				_reminderList.ReminderAdd += AppointmentStorage_ReminderAdded;
				_reminderList.ReminderChange += AppointmentStorage_ReminderChanged;
				_reminderList.ReminderFire += AppointmentStorage_ReminderFire;
				_reminderList.ReminderRemove += AppointmentStorage_ReminderRemoved;
				_reminderList.ReminderSnooze += AppointmentStorage_ReminderSnoozed;
				_schedule.LabelStorage.Labels.ItemChanged += Storage_LabelChanged;
			}

			// Leaves update mode, then rebuilds groups, recurrence data and locations, pulls
			// CurrentDate into the calendar range while keeping its time of day, and sets the
			// visible interval.
			_initializing = false;
			RefreshGroups();
			_appointments.EnsureRecurrenceData(true);
			FillLocations();

			DateTime date;
			if (CurrentDate > CalendarInfo.LastTime)
			{
				date = CalendarInfo.LastDate;
				CurrentDate = date.Add(CurrentDate.TimeOfDay);
			}
			else if (CurrentDate < CalendarInfo.FirstDate)
			{
				date = CalendarInfo.FirstDate;
				CurrentDate = date.Add(CurrentDate.TimeOfDay);
			}
			_view.SetInterval(null, ViewType, false);
			_header.Refresh();
		}
		#endregion

		#region BorderStyle
		/// <summary>
		/// Gets or sets the border style for the control.
		/// </summary>
		[DefaultValue(BorderStyle.FixedSingle)]
		[C1Description("BorderStyle", "Gets or sets the type of border around the control.")]
		[C1Category("Appearance")]
		new public BorderStyle BorderStyle
		{
			get{return base.BorderStyle;}
			set{base.BorderStyle = value;}
		}
		#endregion

		#region Cursor
		/// <summary>
		/// Gets or sets the current cursor for the control.
		/// </summary>
		public override Cursor Cursor
		{
			get{return base.Cursor;}
			// The cursor is copied to the header and the view; a null cursor clears
			// _useControlCursor, so OverrideCursor stops forcing it.
			set
			{
				if (base.Cursor != value)
				{
					_useControlCursor = value != null;
					base.Cursor = value;
					_view.Cursor = value;
					_header.Cursor = value;
				}
			}
		}

		/// <summary>
		/// Gives the control passed in this control's cursor, but only when one was set explicitly.
		/// </summary>
		internal void OverrideCursor(Control control)
		{
			if (_useControlCursor)
			{
				control.Cursor = this.Cursor;
			}
		}
		#endregion

		#region Font
		/// <summary>
		/// Raises the <see cref="UserControl.OnFontChanged"/> event.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnFontChanged(EventArgs e)
		{
			// Scales the theme base font by the change in size; going from 9 pt to 12 pt passes 9
			// and 12 to ScaleBaseFont.
			if (_font != null && this.Font != null)
			{
				this.Theme.ScaleBaseFont(_font.Size, this.Font.Size);
			}
			_font = this.Font;
			base.OnFontChanged (e);
			this.Refresh();
		}

		/// <summary>
		/// Gets or sets the background color for the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public override Color BackColor
		{
			get
			{
				return base.BackColor;
			}
			set
			{
				base.BackColor = value;
			}
		}

		/// <summary>
		/// Gets or sets the background image for the control.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Image BackgroundImage
		{
			get
			{
				return base.BackgroundImage;
			}
			set
			{
				base.BackgroundImage = value;
			}
		}

		/// <summary>
		/// Gets or sets the layout of the background image of the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public override ImageLayout BackgroundImageLayout
		{
			get
			{
				return base.BackgroundImageLayout;
			}
			set
			{
				base.BackgroundImageLayout = value;
			}
		}

		/// <summary>
		/// Gets or sets the font of the text displayed by the control.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Font Font
		{
			get
			{
				return base.Font;
			}
			set
			{
				base.Font = value;
			}
		}

		/// <summary>
		/// Gets or sets the foreground color of the control.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Color ForeColor
		{
			get
			{
				return base.ForeColor;
			}
			set
			{
				base.ForeColor = value;
			}
		}
		#endregion
		#endregion

		#region ISite interface

		/// <summary>
		/// The control acts as the site of its own storage: the component is the control itself,
		/// Container and DesignMode come from the control, and Name is always null with assignments
		/// ignored.
		/// </summary>
		[Browsable(false)]
		IComponent ISite.Component
		{
			get
			{
				return this;
			}
		}

		IContainer ISite.Container
		{
			get
			{
				return this.Container;
			}
		}

		bool ISite.DesignMode
		{
			get{return this.DesignMode;}
		}

		internal bool IsDesignMode
		{
			get{return this.DesignMode;}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		string ISite.Name
		{
			get{return null;}
			set{}
		}
		#endregion

		#region IServiceProvider
		/// <summary>
		/// This provider offers no services.
		/// </summary>
		object IServiceProvider.GetService(Type serviceType)
		{
			return null;
		}
		#endregion
		#endregion

		#region undocumented mehtods
		#region public
		/// <summary>
		/// Forces the control to redraw itself.
		/// </summary>
		public override void Refresh()
		{
			// The back color is resolved even during initialization. Children are repainted only
			// when initialized, outside an update and once the view exists; theme setup in the
			// constructor calls Refresh before the view is created.
			UpdateBackColor();

			if (_initialized && !_initializing && _view != null)
			{
				_view.Refresh();
				_header.Refresh();
			}
		}
		#endregion

		#region Context Menu
		/// <summary>
		/// On a host-supplied strip, only items named in s_cMenuItems are removed, followed by any
		/// trailing separators, so the host's items stay. The built-in strip is simply emptied.
		/// </summary>
		private void DisposeContextMenu()
		{
			if (_cMenu != ContextMenuStrip)
			{
				ToolStripItemCollection coll = this.ContextMenuStrip.Items;

				foreach (string key in s_cMenuItems)
				{
					coll.RemoveByKey(key);
				}

				while (coll.Count > 0 && coll[coll.Count - 1] is ToolStripSeparator)
				{
					coll.RemoveAt(coll.Count - 1);
				}
			}
			else
			{
				this.ContextMenuStrip.Items.Clear();
			}
		}

		/// <summary>
		/// Rebuilds the menu on every opening according to the element under the mouse. The menu is
		/// suppressed when the view lacks focus or nothing is hit.
		/// </summary>
		private void OnContextMenuOpening(object sender, CancelEventArgs e)
		{
			if (!_view.Focused)
			{
				e.Cancel = true;
				return;
			}

			Element el = this.GetUnderlyingElement(Control.MousePosition);

			if (el == null)
			{
				e.Cancel = true;
				return;
			}

			Appointment app = el is UI.AppointmentElement ? ((UI.AppointmentElement)el).GetAppointment() : null;

			// Right-clicking an unselected appointment makes it the only selection before the menu
			// appears.
			if (app != null && ! _selectedAppointments.Contains(app))
			{
				SelectAppointment(app, false);
			}

			// call event
			BeforeContextMenuShowEventArgs ee = new BeforeContextMenuShowEventArgs(app);
			// The element type picks the SelectionType handlers see. Unknown elements start
			// cancelled, so a handler must clear Cancel to get a menu; a group header gets its own
			// type in that cancelled state.
			if (app == null)
			{
				if (el is UI.AppointmentElement2)
				{
					ee.SelectionType = SelectionType.TimeInterval;
				}
				else if (el is UI.ColumnHeaderPanel)
				{
					ee.SelectionType = SelectionType.TimeRuler;
				}
				else if (el is UI.DayTitleElement)
				{
					ee.SelectionType = SelectionType.DayTitle;
				}
				else
				{
					ee.Cancel = true;
					if (el is UI.GroupHeaderElement)
					{
						ee.SelectionType = SelectionType.GroupHeader;
					}
				}
			}

			this.OnBeforeContextMenuShow(ee);
			// ShowContextMenu turned off suppresses the menu, but only after handlers have run.
			if (!_contextMenu || ee.Cancel)
			{
				e.Cancel = true;
				return;
			}
			// Tag is cleared so that clicks on a menu without an appointment are not routed to the
			// appointment handler; AppointmentContextMenu sets it again.
			ContextMenuStrip.Tag = null;
			DisposeContextMenu();

			// A separator divides the host's items from the ones added here.
			if (_cMenu != ContextMenuStrip && ContextMenuStrip.Items.Count > 0)
			{
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
			}

			if (app != null)
			{
				AppointmentContextMenu(app);
				return;
			}
			CultureInfo ci = this.CalendarInfo.CultureInfo;

			if ((this.EditOptions & EditOptions.AllowAppointmentCreate) != 0)
			{
				this.AddMenuItem(Strings.ContextMenu.Item("NewAppointment", ci), "NewAppointment", Utils.GetImage("newApp.png"));
				this.AddMenuItem(Strings.ContextMenu.Item("NewEvent", ci), "NewEvent", null);
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
				this.AddMenuItem(Strings.ContextMenu.Item("NewRecurringAppointment", ci), "NewRecurringAppointment", Utils.GetImage("cycling.png"));
				this.AddMenuItem(Strings.ContextMenu.Item("NewRecurringEvent", ci), "NewRecurringEvent", null);
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
			}

			// Over the time ruler the menu offers time scales, and a DayTimeRulerElement also gets
			// the one-day choice. The current scale gets a check image, and a time line in days
			// style marks the one-day entry.
			if (el is UI.ColumnHeaderPanel)
			{
				if (el is UI.DayTimeRulerElement)
				{
					this.AddMenuItem(string.Format(Strings.TimeSpanStrings.Item("OneDay", ci), 1440), "1440", null);
				}

				this.AddMenuItem(string.Format(Strings.TimeSpanStrings.Item("NHours", ci), 2), "120", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 60), "60", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 30), "30", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 20), "20", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 15), "15", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 10), "10", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 6), "6", null);
				this.AddMenuItem(string.Format(Strings.ContextMenu.Item("TimeScale", ci), 5), "5", null);
				// Example: a 15-minute TimeScale gives nr 15, so the item named "15" is checked.
				int nr = (int)this.CalendarInfo.TimeScale.TotalMinutes;
				if (ViewType == ScheduleViewEnum.TimeLineView &&
					TimeLineStyle == TimeLineStyleEnum.Days)
					nr = 1440;// one day

				ToolStripItem[] coll = this.ContextMenuStrip.Items.Find(nr.ToString(), false);
				if (coll.Length > 0)
				{
					coll[0].Image = Utils.GetImage("v.png");
				}

			}
			else
			{
				// "Go to this date" is offered only outside time-like views and carries the
				// clicked day's date in its Tag.
				if (!_view.IsTimeLikeView)
				{
					if (el is UI.AppointmentPanel || el is UI.DayTitleElement)
					{
						DateTime date = el is UI.AppointmentPanel ? ((UI.AppointmentElement2)el).Date :
							((UI.DayTitleElement)el).DateTimeStart;

						this.AddMenuItem(Strings.ContextMenu.Item("GoToThisDate", ci), "GoToThisDate", Utils.GetImage("dayview.png"), date);
					}
				}
				this.AddMenuItem(Strings.ContextMenu.Item("Today", ci), "Today", Utils.GetImage("today.png"));
				this.AddMenuItem(Strings.ContextMenu.Item("GoToDate", ci), "GoToDate", null);

				this.AddMenuItem(Strings.ContextMenu.Item("Next7Days", ci), "Next7Days", Utils.GetImage("NextSevenDays.png"));
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
				this.AddMenuItem(Strings.ContextMenu.Item("BackgroundColor", ci), "BackgroundColor", Utils.GetImage("color.png"));
			}

			this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
			if (_printInfo.IsPrintingEnabled)
			{
				this.AddMenuItem(Strings.ContextMenu.Item("Print", ci), "Print", Utils.GetImage("print.png"));
				if (_printInfo.IsPreviewEnabled)
				{
					this.AddMenuItem(Strings.ContextMenu.Item("PrintPreview", ci), "PrintPreview", Utils.GetImage("Preview.png"));
				}
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
			}

			this.AddMenuItem(Strings.ContextMenu.Item("Import", ci), "Import", null);
			this.AddMenuItem(Strings.ContextMenu.Item("Export", ci), "Export", null);
		}

		/// <summary>
		/// Item names double as command keys for ContextMenuItemClicked and as removal keys listed
		/// in s_cMenuItems.
		/// </summary>
		private void AddMenuItem(string text, string name, Image image, object tag)
		{
			ToolStripItem item;
			if (image != null)
			{
				item = new ToolStripMenuItem(text, image);
			}
			else
			{
				item = new ToolStripMenuItem(text);
			}
			item.Name = name;
			item.Tag = tag;
			this.ContextMenuStrip.Items.Add(item);
		}

		private void AddMenuItem(string text, string name, Image image)
		{
			this.AddMenuItem(text, name, image, null);
		}

		/// <summary>
		/// Clicks on items with a non-empty drop-down are ignored, since their sub-items have their
		/// own handlers. A strip Tag holding an appointment routes the command to
		/// AppointmentMenuClicked.
		/// </summary>
		private void ContextMenuItemClicked(object sender, ToolStripItemClickedEventArgs e)
		{
			ToolStripItem tsi = e.ClickedItem;
			if (tsi is ToolStripMenuItem && ((ToolStripMenuItem)tsi).DropDown != null
				&& ((ToolStripMenuItem)tsi).DropDown.Items.Count > 0)
			{
				return;
			}

			this.ContextMenuStrip.Close();

			if (tsi.Owner.Tag != null && tsi.Owner.Tag is Appointment)
			{
				Appointment app = (Appointment)tsi.Owner.Tag;
				this.AppointmentMenuClicked(app, tsi);
				return;
			}

			switch(tsi.Name)
			{
				case "NewAppointment":
					CreateAppointment();
					break;
				case "NewEvent":
					CreateAllDayEvent();
					break;
				case "NewRecurringAppointment":
					CreateReccuringAppointment();
					break;
				case "NewRecurringEvent":
					CreateReccuringAllDayEvent();
					break;
				// The clicked day's date travels in the item Tag; without one, the current date is
				// shown.
				case "GoToThisDate":
					if (tsi.Tag != null)
					{
						this.ShowDates(new DateTime[] { (DateTime)tsi.Tag });
					}
					else
					{
						this.ShowDates(new DateTime[] { _currentDate });
					}
					break;
				case "Today":
					DateTime now = DateTime.Today;
					this.GoToDate(now.Date);
					break;
				// Today plus the next six days, shown in the time-line view if that is the current
				// view, otherwise in the day view.
				case "Next7Days":
					List<DateTime> dates = new List<DateTime>();
					for (int i = 0; i < 7; i++)
					{
						dates.Add(DateTime.Today.AddDays(i));
					}
					this.ShowDates(dates.ToArray(), ViewType == ScheduleViewEnum.TimeLineView ? ScheduleViewEnum.TimeLineView : ScheduleViewEnum.DayView);
					break;
				case "GoToDate":
					GoToDate gtdf = new GoToDate(this, CalendarInfo.DateFormatString, _currentDate);
					gtdf.ViewType = this.ViewType;
					gtdf.MinDate = CalendarInfo.FirstDate;
					gtdf.MaxDate = CalendarInfo.LastDate;
					if (gtdf.ShowDialog(this) == DialogResult.OK)
					{
						ViewType = gtdf.ViewType;
						GoToDate(gtdf.Date);
					}
					break;
				case "Print":
					_printInfo.Print();
					break;
				case "PrintPreview":
					_printInfo.Preview();
					break;
				case "BackgroundColor":
					PaletteForm pf = new PaletteForm(this);
					pf.ShowDialog(this);
					break;
				case "Import":
					this.Import(Strings.MiscStrings.Item("Import", CalendarInfo.CultureInfo));
					break;
				case "Export":
					this.Export(null, Strings.MiscStrings.Item("Export", CalendarInfo.CultureInfo));
					break;
				// Numeric names are minute counts. 1440 switches the time line to day slots. Other
				// values set the TimeScale, switch a time-line view back to hours and redraw the
				// scale; for example "30" sets a 30-minute scale.
				default:
					int nr = -1;
					if (int.TryParse(tsi.Name, out nr))
					{
						if (nr == 1440)
						{
							TimeLineStyle = TimeLineStyleEnum.Days;
						}
						else
						{
							CalendarInfo.TimeScale = TimeSpan.FromMinutes((double)nr);
							if (ViewType == ScheduleViewEnum.TimeLineView)
							{
								TimeLineStyle = TimeLineStyleEnum.Hours;
							}

							_view.RefreshTimeScaleInternal(false);
						}

					}
					break;
			}
		}

		/// <summary>
		/// Tagging the strip with the appointment routes clicks to AppointmentMenuClicked. Status,
		/// label and list commands appear only when editing is allowed and exactly one appointment
		/// is selected.
		/// </summary>
		private void AppointmentContextMenu(Appointment app)
		{
			this.ContextMenuStrip.Tag = app;
			CultureInfo ci = this.CalendarInfo.CultureInfo;

			if ((this.EditOptions & EditOptions.AllowAppointmentEdit) != 0)
			{
				this.AddMenuItem(Strings.ContextMenu.Item("Open", ci), "Open", Utils.GetImage("Open.png"));
			}

			this.AddMenuItem(Strings.ContextMenu.Item("SaveAs", ci), "SaveAs", Utils.GetImage("save.png"));

			if ((this.EditOptions & EditOptions.AllowAppointmentEdit) != 0 && _selectedAppointments.Count == 1)
			{

				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());

				ToolStripMenuItem item1 = new ToolStripMenuItem(Strings.ContextMenu.Item("ShowTimeAs", ci));
				item1.Name = "ShowTimeAs";
				// The drop-down menus are reused across openings, so their items are cleared and
				// their Tag is set to the current appointment each time; the click handlers read
				// the appointment back from that Tag.
				item1.DropDown = _submenu;
				item1.DropDown.Tag = app;
				item1.DropDown.Items.Clear();
				// The current busy status gets a check image.
				foreach (Status item in _schedule.StatusStorage.Statuses)
				{
					ToolStripItem sub = item1.DropDown.Items.Add(item.Text);
					sub.Tag = item;
					if (app.BusyStatus == item)
					{
						sub.Image = Utils.GetImage("v.png");
					}
				}
				this.ContextMenuStrip.Items.Add(item1);

				ToolStripMenuItem item2 = new ToolStripMenuItem(Strings.ContextMenu.Item("Label", ci));
				item2.Name = "Label";
				item2.DropDown = _submenu2;
				item2.DropDown.Tag = app;
				item2.DropDown.Items.Clear();
				foreach (C1.C1Schedule.Label item in _schedule.LabelStorage.Labels)
				{
					// Each label gets an 18 by 18 swatch: its brush fills a 17 by 17 square
					// outlined in the highlight color.
					Bitmap bmp = new Bitmap(18, 18);
					using (Graphics g = Graphics.FromImage(bmp))
					{
						g.FillRectangle(item.Brush.Brush, 0, 0, 17, 17);
						g.DrawRectangle(SystemPens.Highlight, 0, 0, 17, 17);
					}
					ToolStripItem sub = item2.DropDown.Items.Add(item.Text, bmp);
					sub.Tag = item;
					if (app.Label == item)
					{
						sub.Select();
					}
				}

				this.ContextMenuStrip.Items.Add(item2);

				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
				this.AddMenuItem(Strings.ContextMenu.Item("Categories", ci), "Categories", null);
				this.AddMenuItem(Strings.ContextMenu.Item("Contacts", ci), "Contacts", null);
				this.AddMenuItem(Strings.ContextMenu.Item("Resources", ci), "Resources", null);
			}
			if ((this.EditOptions & EditOptions.AllowAppointmentDelete) != 0)
			{
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
				this.AddMenuItem(Strings.ContextMenu.Item("Remove", ci), "Remove", Utils.GetImage("delete.png"));
			}
			if (_printInfo.IsPrintingEnabled)
			{
				this.ContextMenuStrip.Items.Add(new ToolStripSeparator());
				this.AddMenuItem(Strings.ContextMenu.Item("Print", ci), "Print", Utils.GetImage("print.png"));
				if (_printInfo.IsPreviewEnabled)
				{
					this.AddMenuItem(Strings.ContextMenu.Item("PrintPreview", ci), "PrintPreview", Utils.GetImage("Preview.png"));
				}
			}
		}

		/// <summary>
		/// Keeps the drop-down open when an item is clicked; the mouse-click handlers close it
		/// themselves after applying the choice.
		/// </summary>
		private void ToolStripClosing(object sender, ToolStripDropDownClosingEventArgs e)
		{
			if (e.CloseReason == ToolStripDropDownCloseReason.ItemClicked)
			{
				//Don't allow ContextMenu to close when ToolStripItem is clicked
				e.Cancel = true;
			}
		}

		/// <summary>
		/// Handles users clicks on submenu items.
		/// </summary>
		private void OnMenu2Click(object sender, MouseEventArgs e)
		{
			// Only left clicks apply a label. The item under the mouse supplies the label, and its
			// owner's Tag supplies the appointment.
			if (e.Button != MouseButtons.Left)
			{
				return;
			}

			_submenu2.Close();
			ContextMenuStrip.Close();
			ToolStripItem mi = _submenu2.GetItemAt(e.Location);
			Appointment app = ((Appointment)mi.Owner.Tag);
			app.Label = ((C1.C1Schedule.Label)mi.Tag);
		}

		/// <summary>
		/// Handles users clicks on submenu items.
		/// </summary>
		private void OnMenuClick(object sender, MouseEventArgs e)
		{
			// Same pattern as OnMenu2Click, applying a busy status instead of a label.
			if (e.Button != MouseButtons.Left)
			{
				return;
			}

			_submenu.Close();
			ContextMenuStrip.Close();
			ToolStripItem mi = _submenu.GetItemAt(e.Location);
			Appointment app = ((Appointment)mi.Owner.Tag);
			app.BusyStatus = ((Status)mi.Tag);
		}

		private void AppointmentMenuClicked(Appointment app, ToolStripItem item)
		{
			switch(item.Name)
			{
				case "Open":
					// Open edits every selected appointment, not only the one under the mouse,
					// starting from the last selected.
					for (int i = _selectedAppointments.Count - 1; i >= 0; i--)
					{
						this.EditAppointment(_selectedAppointments[i]);
					}
					break;
				case "Print":
					_printInfo.Print();
					break;
				case "PrintPreview":
					_printInfo.Preview();
					break;
				case "SaveAs":
					this.Export(app, Strings.AppointmentFormStrings.Item("SaveAppointment", CalendarInfo.CultureInfo));
					break;
				case "Remove":
					RemoveAppointments();
					break;
				case "Categories":
					AppointmentCategories(app);
					break;
				case "Contacts":
					Contacts(app);
					break;
				case "Resources":
					Resources(app);
					break;
				default:
					break;
			}
		}

		/// <summary>
		/// The list dialog edits the appointment's resources between BeginEdit and EndEdit, and on
		/// OK recurrence data is updated before the edit closes. Contacts and AppointmentCategories
		/// follow the same pattern.
		/// </summary>
		internal void Resources(Appointment app)
		{
			app.BeginEdit();
			ResourceListForm rlf = new ResourceListForm(this, app.Resources);
			if (rlf.ShowDialog() == DialogResult.OK)
			{
				app.UpdateRecurrenceData();
			}
			app.EndEdit();
		}

		internal void Contacts(Appointment app)
		{
			app.BeginEdit();
			ContactListForm clf = new ContactListForm(this, app.Links);
			if (clf.ShowDialog() == DialogResult.OK)
			{
				app.UpdateRecurrenceData();
			}
			app.EndEdit();
		}

		internal void AppointmentCategories(Appointment app)
		{
			app.BeginEdit();
			CategoryListForm clf = new CategoryListForm(this, app.Categories);
			if (clf.ShowDialog() == DialogResult.OK)
			{
				app.UpdateRecurrenceData();
			}
			app.EndEdit();
		}
		#region Drag-n-drop
		/// <summary>
		/// True when the point lies on an appointment panel or a day title, or on any element
		/// inside one; drops there become one-day all-day appointments.
		/// </summary>
		private bool OverItemActiveResizableElement(Point cp)
		{
			Element el = this.GetUnderlyingElement(cp);
			if (el != null)
			{
				if (el is UI.AppointmentPanel || el is UI.DayTitleElement)
				{
					return true;
				}

				Element parent = el.GetParentOfType(typeof(UI.AppointmentPanel));
				if (parent == null)
				{
					parent = el.GetParentOfType(typeof(UI.DayTitleElement));
				}

				return (parent != null);
			}
			return false;
		}

		/// <summary>
		/// Performs a whole drop despite its name. It imports dropped files, or creates or moves an
		/// appointment at the time under the pointer, and then raises the control's DragDrop. Only
		/// Move or Copy effects with acceptable data are handled.
		/// </summary>
		internal void DoDragEnter(DragEventArgs e)
		{
			IDataObject data = e.Data;
			if (!(e.Effect == DragDropEffects.Move || e.Effect == DragDropEffects.Copy) || !CheckData(data))
			{
				e.Effect = DragDropEffects.None;
				return;
			}

			// Get properties of the drop
			string text = "";
			Appointment app = null;
			// Data kinds are tried in order: text becomes the body of a new appointment, an
			// appointment is moved, and files are imported.
			if (data.GetDataPresent(typeof(string)))
			{
				text = (string)data.GetData(typeof(string));
			}
			else if (data.GetDataPresent(typeof(Appointment)))
			{
				app = (Appointment)data.GetData(typeof(Appointment));
			}
			else if (data.GetDataPresent(DataFormats.FileDrop))
			{
				string[] files = (string[])data.GetData(DataFormats.FileDrop);
				// Each file is imported in a format chosen by its extension, XML when unknown; a
				// failing file shows a warning and the remaining files continue.
				foreach (string file in files)
				{
					string extension = System.IO.Path.GetExtension(file).ToLower();

					FileFormatEnum format = FileFormatEnum.XML;
					switch(extension)
					{
						case ".ics":
							format = FileFormatEnum.iCal;
							break;
						case ".dat":
							format = FileFormatEnum.Binary;
							break;
					}

					try
					{
						_schedule.Import(file, format);
					}
					catch
					{
						MessageBox.Show(Strings.MiscStrings.Item("ImportError", CalendarInfo.CultureInfo), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning);
					}
				}

				base.OnDragDrop(e);
				return;
			}

			Point cp = new Point(e.X, e.Y);
			// A point outside the view rejects the drop.
			DateTime start = GetDateTime(cp);
			if (start == DateTime.MinValue)
			{
				e.Effect = DragDropEffects.None;
				return;
			}

			// The default length is one TimeScale slot; over a day panel or title it becomes a
			// whole day and all-day.
			TimeSpan dur = this.CalendarInfo.TimeScale;
			bool allDayEvent = false;
			if (OverItemActiveResizableElement(cp))
			{
				dur = TimeSpan.FromDays(1);
				allDayEvent = true;
			}

			bool newApp = true;

			if (app == null)
			{
				// create appointment
				app = new Appointment(start, dur);
				app.ReminderSet = this.Settings.SetReminder;
				app.ReminderTimeBeforeStart = this.Settings.ReminderTimeBeforeStart;
				app.Body = text;
				app.AllDayEvent = allDayEvent;
			}
			else
			{
				// datetime under mouse + dragging app's date shift
				newApp = !_appointments.Contains(app);
				// An appointment counts as existing when it or its recurrence master is in this
				// schedule's collection; anything else is added as new.
				if (app.ParentRecurrence != null && _appointments.Contains(app.ParentRecurrence))
				{
					newApp = false;
				}
				app.BeginEdit();
				// Month-like views and other views that are not time-like keep the time of day and
				// move only the date. Time-like views move the appointment to the exact time and
				// switch its all-day state to match the drop area.
				if (_view.IsMonthViewLike || (!_view.IsMonthViewLike && !_view.IsTimeLikeView))
				{
					app.Start = start.Add(app.Start.TimeOfDay);
				}
				else
				{

					if (app.AllDayEvent != allDayEvent)
					{
						app.Duration = dur;
						app.AllDayEvent = allDayEvent;
					}
					app.Start = start;
				}

			}

			// The block under the pointer is passed to the drop event as the new group owner.
			BaseObject block = _view.GetActiveBlock(cp);

			AppointmentCollection list = app.ParentCollection;

			// The appointment is detached from its collection and pointed at this one. On cancel,
			// the old collection and the edit are restored, and an existing appointment is redrawn
			// in its old place.
			if (app.ParentCollection != null)
			{
				app.RemoveFromParent();
			}

			app.ParentCollection = _appointments;

			CancelAppointmentEventArgs cea = new CancelAppointmentEventArgs(app);
			OnBeforeAppointmentDrop(this, cea, block, false, true);
			if (cea.Cancel)
			{
				app.ParentCollection = list;

				app.CancelEdit();
				if (!newApp)
				{
					RefreshChangedAppointment(this, new AppointmentEventArgs(app));
				}
				e.Effect = DragDropEffects.None;
				return;
			}

			// New appointments are removed from their source collection and added here; existing
			// ones are committed and updated in the view.
			if (newApp)
			{
				if (list != null)
				{
					list.Remove(app);
				}
				app.EndEdit();
				_appointments.Add(app);
			}
			else
			{
				app.EndEdit();
				_view.UpdateAppointment(app);
			}

			// DragDrop is raised with the appointment and the original text packed into a fresh
			// data object at the original coordinates.
			DragEventArgs de = new DragEventArgs(new DataObject(app), e.KeyState, e.X, e.Y, e.AllowedEffect, e.Effect);
			de.Data.SetData(text);
			base.OnDragDrop(de);
		}

		/// <summary>
		/// Text and file lists are always accepted; appointments go through CheckAppointment.
		/// </summary>
		internal bool CheckData(IDataObject data)
		{
			if( data.GetDataPresent(typeof(string))
				|| data.GetDataPresent(DataFormats.FileDrop))
			{
				return true;
			}
			return CheckAppointment(data);
		}

		/// <summary>
		/// A recurring appointment is accepted only from this schedule's own collection;
		/// non-recurring ones are accepted from anywhere.
		/// </summary>
		internal bool CheckAppointment(IDataObject data)
		{
			if(!data.GetDataPresent(typeof(Appointment)))
			{
				return false;
			}
			Appointment a = (Appointment)data.GetData(typeof(Appointment));
			if ((a.RecurrenceState != RecurrenceStateEnum.NotRecurring) &&
				a.ParentCollection != _appointments)
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// Raises this control's DragOver with the arguments given.
		/// </summary>
		internal void RaiseDragOver(Control control, DragEventArgs e)
		{
			base.OnDragOver(e);
		}
		#endregion
		#endregion

		#region View events
		/// <summary>
		/// Subscribes to a child's input events so that hosts see them as events of the schedule
		/// control itself.
		/// </summary>
		private void AttachViewEvents(XView view)
		{
			view.MouseHover += View_MouseHover;
			view.MouseEnter += View_MouseEnter;
			view.Click += View_Click;
			view.DoubleClick += View_DoubleClick;
			view.KeyDown += View_KeyDown;
			view.KeyPress += View_KeyPress;
			view.KeyUp += View_KeyUp;
			view.MouseWheel += View_MouseWheel;
			view.MouseMove += View_MouseMove;
			view.MouseDown += View_MouseDown;
			view.MouseUp += View_MouseUp;
			view.MouseClick += View_MouseClick;
			view.MouseDoubleClick += View_MouseDoubleClick;
		}

		private void View_MouseDoubleClick(object sender, MouseEventArgs e)
		{
			base.OnMouseDoubleClick(TranslateMouseEventArgs(sender, e));
		}

		private void View_MouseClick(object sender, MouseEventArgs e)
		{
			base.OnMouseClick(TranslateMouseEventArgs(sender, e));
		}

		private void View_MouseUp(object sender, MouseEventArgs e)
		{
			base.OnMouseUp(TranslateMouseEventArgs(sender, e));
		}

		private void View_MouseDown(object sender, MouseEventArgs e)
		{
			base.OnMouseDown(TranslateMouseEventArgs(sender, e));
		}

		private void View_MouseMove(object sender, MouseEventArgs e)
		{
			base.OnMouseMove(TranslateMouseEventArgs(sender, e));
		}

		internal void View_MouseWheel(object sender, MouseEventArgs e)
		{
			// Wheel input over a time-ruler panel goes to that element before the event is
			// forwarded.
			Element el = GetUnderlyingElement(sender is Control ? ((Control)sender).PointToScreen(e.Location) : Control.MousePosition);
			if (el is UI.ColumnHeaderPanel)
			{
				el.OnMouseWheel(e);
			}
			base.OnMouseWheel(TranslateMouseEventArgs(sender, e));
		}

		/// <summary>
		/// Moves a child's mouse position into this control's client coordinates by way of screen
		/// coordinates. Example: with the view placed 30 pixels below the control's client top, a
		/// view point (10, 5) becomes (10, 35).
		/// </summary>
		private MouseEventArgs TranslateMouseEventArgs(object sender, MouseEventArgs e)
		{
			if (sender is Control)
			{
				Point p = this.PointToClient(((Control)sender).PointToScreen(e.Location));
				return new MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta);
			}
			return e;
		}

		private void View_KeyUp(object sender, KeyEventArgs e)
		{
			base.OnKeyUp(e);
		}

		private void View_KeyPress(object sender, KeyPressEventArgs e)
		{
			base.OnKeyPress(e);
		}

		private void View_KeyDown(object sender, KeyEventArgs e)
		{
			base.OnKeyDown(e);
		}

		private void View_DoubleClick(object sender, EventArgs e)
		{
			if (e is MouseEventArgs)
			{
				base.OnDoubleClick(TranslateMouseEventArgs(sender, (MouseEventArgs)e));
				return;
			}
			base.OnDoubleClick(e);
		}

		private void View_Click(object sender, EventArgs e)
		{
			if (e is MouseEventArgs)
			{
				base.OnClick(TranslateMouseEventArgs(sender, (MouseEventArgs)e));
				return;
			}
			base.OnClick(e);
		}

		private void View_MouseEnter(object sender, EventArgs e)
		{
			base.OnMouseEnter(e);
		}

		private void View_MouseHover(object sender, EventArgs e)
		{
			base.OnMouseHover(e);
		}

		/// <summary>
		/// Hit-tests the view at a screen point. Any hit inside an appointment is reported as the
		/// enclosing appointment element, so callers test for one type. Other hits are returned as
		/// they are, and null means nothing was hit.
		/// </summary>
		private Element GetUnderlyingElement(Point p)
		{
			Element el = _view.HitTest(_view.PointToClient(p));
			if (el != null)
			{
				UI.AppointmentElement appElement = el as UI.AppointmentElement ?? (UI.AppointmentElement)el.GetParentOfType(typeof(UI.AppointmentElement));
				if (appElement != null)
				{
					return appElement;
				}
			}
			return el;
		}
		#endregion

		/// <summary>
		/// Same day-start adjustment as InitAppointment: in views that are neither month-like nor
		/// time-like, a selection of at most one day becomes the first TimeScale slot at
		/// StartDayTime.
		/// </summary>
		private void GetSelectedInterval(out DateTime start, out DateTime end)
		{
			start = _selectedInterval.Start;
			end = _selectedInterval.End;

			if (!_view.IsMonthViewLike && !_view.IsTimeLikeView)
			{
				if (end.Subtract(start).TotalDays <= 1)
				{
					start = start.Date.Add(CalendarInfo.StartDayTime);
					end = start.Add(CalendarInfo.TimeScale);
				}
			}
		}

		/// <summary>
		/// No reminder form is created at design time.
		/// </summary>
		private void InitReminders()
		{
			if (!this.DesignMode)
			{
				_reminderForm = new ReminderForm(this);
				_reminderForm.Initialize();
			}
		}
		#endregion
		#region helpers for other classes' events

		#region ReminderEventArgs (storage)

		/// <summary>
		/// Storage handlers forward to the On methods, which marshal to the UI thread and raise the
		/// public events.
		/// </summary>
		private void AppointmentStorage_ReminderSnoozed(object sender, ReminderEventArgs e)
		{
			OnReminderSnooze(sender, e);
		}
		private void AppointmentStorage_ReminderRemoved(object sender, ReminderEventArgs e)
		{
			OnReminderRemove(sender, e);
		}

		private void AppointmentStorage_ReminderFire(object sender, ReminderEventArgs e)
		{
			OnReminderFire(sender, e);
		}

		private void AppointmentStorage_ReminderChanged(object sender, ReminderEventArgs e)
		{
			OnReminderChange(sender, e);
		}

		private void AppointmentStorage_ReminderAdded(object sender, ReminderEventArgs e)
		{
			OnReminderAdd(sender, e);
		}
		#endregion
		#region AppointmentEventArgs (storage)
		/// <summary>
		/// Removal in the storage is raised as AppointmentDeleted.
		/// </summary>
		private void AppointmentStorage_AppointmentRemoved(object sender, AppointmentEventArgs e)
		{
			OnAppointmentDeleted(sender, e);
		}

		private void AppointmentStorage_AppointmentRecurrenceStateChanged(object sender, AppointmentEventArgs e)
		{
			OnAppointmentRecurrenceStateChanged(sender, e);
		}

		private void AppointmentStorage_AppointmentCustomAction(object sender, CancelAppointmentEventArgs e)
		{
			OnAppointmentCustomAction(sender, e);
		}

		private void AppointmentStorage_AppointmentChanged(object sender, AppointmentEventArgs e)
		{
			OnAppointmentChanged(sender, e);
		}

		private void AppointmentStorage_AppointmentAdded(object sender, AppointmentEventArgs e)
		{
			OnAppointmentAdded(sender, e);
		}
		#endregion
		private void OnDaysBroundsChanged(object sender, EventArgs e)
		{
			EnsureAvailableInterval();
		}

		/// <summary>
		/// Redraws every appointment that carries the changed label.
		/// </summary>
		private void Storage_LabelChanged(object sender, ItemChangedEventArgs<C1.C1Schedule.Label> e)
		{
			foreach (Appointment app in _appointments)
			{
				if (app.Label == e.Value)
				{
					_view.RefreshAppointment(app);
				}
			}
		}

		/// <summary>
		/// A culture change relocalizes the category, label and status lists. TimeScale and
		/// TimeInterval changes rebuild view state only in time-like views. FirstDate and LastDate
		/// trigger nothing here, and every other property rebuilds view state without regrouping.
		/// </summary>
		private void CalendarInfo_PropertyChanged(object sender, PropertyChangedEventArgs e)
		{
			if (e.PropertyName == "CultureInfo")
			{
				_schedule.CategoryStorage.Categories.OnCultureChanged();
				_schedule.LabelStorage.Labels.OnCultureChanged();
				_schedule.StatusStorage.Statuses.OnCultureChanged();
			}

			if (e.PropertyName == "TimeScale" || e.PropertyName == "TimeInterval")
			{
				if (_view.IsTimeLikeView)
				{
					ResetInitialElementState(false);
				}
			}
			else if (e.PropertyName != "FirstDate" && e.PropertyName != "LastDate")
			{
				ResetInitialElementState(false);
			}
		}

		private void e_DaysChanged(object sender, EventArgs e)
		{
			OnBoldedDatesChanged();
		}

		/// <summary>
		/// Does nothing during an update. When regrouping is requested, it runs with
		/// _refreshDisabled set, so group changes do not repaint the view before the time scale is
		/// rebuilt at the end.
		/// </summary>
		private void ResetInitialElementState(bool refreshGroups)
		{
			if (!_initializing)
			{
				if (refreshGroups)
				{
					_refreshDisabled = true;
					RefreshGroups();
					_refreshDisabled = false;
				}
				_appointments.EnsureRecurrenceData(refreshGroups);

				FillLocations();
				_view.RefreshTimeScaleInternal(true);
			}
		}

		/// <summary>
		/// Adds the locations of stored appointments; existing entries are kept, so removed
		/// appointments leave their locations behind.
		/// </summary>
		private void FillLocations()
		{
			foreach (Appointment app in _appointments)
			{
				AddLocation(app.Location);
			}
		}

		/// <summary>
		/// Ignores null, empty and already listed values; the comparison is case-sensitive.
		/// </summary>
		internal void AddLocation(string location)
		{
			if (!string.IsNullOrEmpty(location) && !_locations.Contains(location))
			{
				_locations.Add(location);
			}
		}

		#endregion
		#region group related members

		/// <summary>
		/// Gets a value indicating whether appointments' are classified as belonging to some group owner.
		/// </summary>
		/// <value>Group-related data is stored in Appointment.GroupData property as ScheduleGroupCollection type.
		/// <i>IsGrouped</i> is ready-only and based on GroupBy property, owner all(ALL) group member always added to
		/// Appointment.GroupData when Appointment is added to the storage.
		/// </value>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public bool IsGrouped
		{
			get {return _isGrouped;}
			private set{_isGrouped = value;}
		}

		/// <summary>
		/// Gets the currently selected group item.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public ScheduleGroupItem SelectedGroupItem
		{
			get { return _selectedGroupItem; }
			// A change refreshes the navigation buttons. Outside initialization and updates, and
			// for a non-null item, it raises SelectedIntervalChanged with the unchanged interval
			// so listeners see the new group.
			internal set
			{
				if (_selectedGroupItem != value)
				{
					_selectedGroupItem = value;
					_view.RefreshNavigationButtons();
					if (_initialized && !_initializing && value != null && _selectedInterval != null)
					{
						this.OnSelectedIntervalChanged(new SelectedIntervalChangedEventArgs(_selectedInterval));
					}
				}
			}
		}

		/// <summary>
		/// Gets and sets a maximum number, of GroupItem objects, displayed in UI.
		/// </summary>
		/// <value>Default value is 2. If GroupBy property is an empty string,
		/// this property equal to one.
		/// </value>
		[C1Category("Behavior")]
		[C1Description("C1Schedule.GroupPageSize", "Determines the maximum number of GroupItems displayed in UI.")]
		public int GroupPageSize
		{
			get{return _groupPageSize;}
			// No range check; the page is rebuilt from the current first visible item. With
			// GroupBy empty, FilterByGroup returns at once.
			set
			{
				_groupPageSize = value;
				this.FilterByGroup(0, null);
			}
		}

		/// <summary>
		/// Gets and sets the type of grouping by GroupItem property.
		/// </summary>
		/// <value>GroupBy should be set to  Category, Contact, Owner or Resource, or <see cref="String.Empty"/>.
		/// </value>
		/// <exception cref="NotSupportedException">Thrown when the value is not one of the supported grouping types.</exception>
		[DefaultValue("")]
		[C1Category("Behavior")]
		[C1Description("C1Schedule.GroupBy", "Gets or sets the type of grouping.")]
		public string GroupBy
		{
			get { return _groupBy; }
			// Values outside sRequiredFields throw NotSupportedException; an accepted change
			// rebuilds all group items.
			set
			{
				if (!sRequiredFields.Contains(value))
				{
					throw new NotSupportedException("In the current version supported grouping by Resource, Contact, Category or Owner only.");
				}
				if (_groupBy != value)
				{
					_groupBy = value;
					this.RefreshGroups();
				}
			}
		}

		/// <summary>
		/// Gets and sets whether to show an empty GroupItem object.
		/// </summary>
		/// <value>If true shows an empty GroupItem object. False otherwise.
		/// </value>
		[C1Description("C1Schedule.ShowEmptyGroupItem", "Determines whether to show an empty group item.")]
		[DefaultValue(false)]
		[C1Category("Behavior")]
		public bool ShowEmptyGroupItem
		{
			get { return _showEmptyGroupItem; }
			set
			{
				if (_showEmptyGroupItem != value)
				{
					_showEmptyGroupItem = value;
					this.RefreshGroups();
				}
			}
		}

		/// <summary>
		/// Gets and sets whether to show GroupTab buttons.
		/// </summary>
		/// <value>If true shows GroupTab buttons.<br/> False otherwise.
		/// </value>
		[DefaultValue(true)]
		[C1Category("Layout")]
		[C1Description("C1Schedule.ShowGroupNavigation", "Determines whether to show group navigation buttons.")]
		public bool ShowGroupNavigation
		{
			get{return _showGroupNavigation;}
			set
			{
				if (_showGroupNavigation != value)
				{
					_showGroupNavigation = value;
					_header.Refresh();
				}
			}
		}

		/// <summary>
		/// Gets and sets a default value for the SchedulerGroupItem.Name property.
		/// </summary>
		/// <value> Default value is "Calendar".
		/// </value>
		[DefaultValue("Calendar")]
		[C1Description("C1Schedule.EmptyGroupName", "Gets or sets the default value for the SchedulerGroupItem.Name property.")]
		[C1Category("Appearance")]
		public string EmptyGroupName
		{
			// A null or empty name is replaced by "Calendar" on read, so assigning an empty string
			// reads back as that default.
			get
			{
				if (string.IsNullOrEmpty(_emptyGroupName))
				{
					_emptyGroupName = "Calendar";
				}
				return _emptyGroupName;
			}
			// The name goes to group item 0; a regroup follows only if that item is on screen and
			// grouping is on.
			set
			{
				if (_emptyGroupName != value)
				{
					_emptyGroupName = value;
					ScheduleGroupItem item = _groupItems[0];
					item.DisplayName = EmptyGroupName;
					if (_visibleGroupItems.Contains(item) && this.IsGrouped)
					{
						this.RefreshGroups();
					}
				}
			}
		}

		/// <summary>
		/// Gets a list of GroupItem objects.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public ScheduleGroupItemCollection GroupItems
		{
			get
			{
				return _groupItems;
			}
		}

		/// <summary>
		/// Gets a list of visible GroupItem objects.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public ScheduleGroupItemCollection VisibleGroupItems
		{
			get
			{
				return _visibleGroupItems;
			}
		}

		/// <summary>
		/// Moves the visible scheduler group.
		/// </summary>
		/// <param name="increment">If value is less than zero, displays the previous scheduler group, else displays next group.</param>
		public void NavigateToScheduleGroup(int increment)
		{
			FilterByGroup(increment, null);
		}

		/// <summary>
		/// Fires on each change to the visible page. The guards hold back repaints while the page
		/// is being rebuilt, and FilterByGroup and RefreshGroups call it once with null arguments
		/// afterwards.
		/// </summary>
		private void groupFilter_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
		{
			if (!_groupFilterDisabled && !_refreshDisabled && !_blocked && !_initializing && _visibleGroupItems.Count > 0)
			{
				_view.Refresh();
				RefreshHeader();
			}
		}

		/// <summary>
		/// Storage list changes rebuild groups only when they concern the current GroupBy value.
		/// </summary>
		private void categoryStorage_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
		{
			if (_groupBy == "Category")
			{
				RefreshGroups();
			}
		}

		private void contactStorage_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
		{
			if (_groupBy == "Contact")
			{
				RefreshGroups();
			}
		}

		private void ownerContactStorage_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
		{
			if (_groupBy == "Owner")
			{
				RefreshGroups();
			}
		}

		private void resourceStorage_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
		{
			if (_groupBy == "Resource")
			{
				RefreshGroups();
			}
		}

		/// <summary>
		/// Excludes all group members which are not in the _visibleGroupItems.
		/// </summary>
		/// <param name="increment"></param>
		/// <param name="toFirst">If set, moves to the first (true) or the last (false) group item instead of using increment.</param>
		internal void FilterByGroup(int increment, bool? toFirst)
		{
			// Rebuilds the visible page. It starts at the first visible item shifted by increment,
			// or at either end for toFirst, clamped to the list. It adds checked items forward
			// until the page is full, then fills from before the start. Example: items 1 to 4
			// checked, page size 2 and a start at 4: item 4 is added, then 3 is inserted in front,
			// giving 3, 4.
			if (String.IsNullOrEmpty(this.GroupBy) || _groupFilterDisabled)
			{
				return;
			}
			// Set during the rebuild so that re-entrant calls return at once and collection-change
			// repaints are held back.
			_groupFilterDisabled = true;

			int lastExcludedGroupItem = 0;
			int max = _groupItems.Count - 1;

			// Get default start item from the visible collection
			if (_visibleGroupItems.Count > 0)
			{
				lastExcludedGroupItem = _groupItems.IndexOf(_visibleGroupItems[0]);
			}

			if (toFirst.HasValue)
			{
				lastExcludedGroupItem = toFirst.Value ? 0 : max;
			}
			else
			{
				lastExcludedGroupItem = lastExcludedGroupItem + increment;
			}

			// Make sure index is in a vaild range
			lastExcludedGroupItem = Math.Max(0, lastExcludedGroupItem);
			lastExcludedGroupItem = Math.Min(lastExcludedGroupItem, max);

			// Add new items from the range. Move from start to the end. Start default item should be included.
			_visibleGroupItems.Clear();

			int i = lastExcludedGroupItem;
			// Skip unchecked items when moving backwards
			if (increment < 0)
			{
				// Moving back skips unchecked items so the page starts at a checked one; index 0
				// is never skipped.
				while (i > 0 && !_groupItems[i].IsChecked)
				{
					i--;
				}
			}
			// Add items from the startItem to the last item in the range, pass unchecked
			for ( ; i <= max && _visibleGroupItems.Count < _groupPageSize; i++)
			{
				ScheduleGroupItem group = _groupItems[i];
				if (group.IsChecked)
				{
					_visibleGroupItems.Add(group);
				}
			}

			// Add items from the [lastItemIndex, startItemIndex) and fill up to the GroupPageSize if there is more space
			if (_visibleGroupItems.Count < _groupPageSize && i >= 0)
			{
				i = lastExcludedGroupItem - 1;

				for ( ; i >= 0 && _visibleGroupItems.Count < _groupPageSize; i--)
				{
					ScheduleGroupItem group = _groupItems[i];
					if (group.IsChecked)
					{
						_visibleGroupItems.Insert(0, group);
					}
				}
			}

			// An empty page falls back to item 0.
			if (_visibleGroupItems.Count == 0)
			{
				_visibleGroupItems.Add(_groupItems[0]);
			}

			// Check if selected group item was removed
			if (SelectedGroupItem != null &&
				!_visibleGroupItems.Contains(SelectedGroupItem))
			{
				// A selected group that dropped off the page is deselected.
				SelectedGroupItem.IsSelected = false;
				SelectedGroupItem = null;
			}

			_groupFilterDisabled = false;
			this.groupFilter_CollectionChanged(null, null);
		}

		/// <summary>
		/// Rebuilds the group items according to the GroupBy property.
		/// </summary>
		private void RefreshGroups()
		{
			// Re-entrant calls are ignored while _blocked is set.
			if (_blocked)
			{
				return;
			}

			_blocked = true;

			this.IsGrouped = !string.IsNullOrEmpty(this.GroupBy);

			// Item 0 is shown only if ShowEmptyGroupItem is on; all other items are rebuilt from
			// scratch after detaching their handlers.
			_groupItems[0].IsChecked = ShowEmptyGroupItem;
			for (int i = _groupItems.Count - 1; i >= 1; i--)
			{
				_groupItems[i].RemovePropertyHandlers();
				_groupItems.RemoveAt(i);
			}
			_visibleGroupItems.Clear();

			// Without GroupBy, only item 0 is visible, whatever its checked state.
			if (String.IsNullOrEmpty(GroupBy))
			{
				_visibleGroupItems.Add(_groupItems[0]);
			}
			else
			{
				switch (this.GroupBy)
				{
					case "Category":
						foreach (C1.C1Schedule.Category item in DataStorage.CategoryStorage.Categories)
						{
							ScheduleGroupItem it = new ScheduleGroupItem(this, item);
							_groupItems.Add(it);
						}
						break;
					case "Contact":
						foreach (C1.C1Schedule.Contact item in DataStorage.ContactStorage.Contacts)
						{
							ScheduleGroupItem it = new ScheduleGroupItem(this, item);
							_groupItems.Add(it);
						}
						break;
					case "Owner":
						foreach (C1.C1Schedule.Contact item in DataStorage.OwnerStorage.Contacts)
						{
							ScheduleGroupItem it = new ScheduleGroupItem(this, item);
							_groupItems.Add(it);
						}
						break;
					case "Resource":
						foreach (C1.C1Schedule.Resource item in DataStorage.ResourceStorage.Resources)
						{
							ScheduleGroupItem it = new ScheduleGroupItem(this, item);
							_groupItems.Add(it);
						}
						break;
				} // switch
				// The first page takes checked items in storage order up to the page size, falling
				// back to item 0.
				for (int i = 0; i < _groupItems.Count && _visibleGroupItems.Count < _groupPageSize; i++)
				{
					ScheduleGroupItem it = _groupItems[i];
					if (it.IsChecked)
					{
						_visibleGroupItems.Add(it);
					}
				}
				if (_visibleGroupItems.Count == 0)
				{
					_visibleGroupItems.Add(_groupItems[0]);
				}
			}// else

			// Check if selected group item was removed
			if (SelectedGroupItem != null &&
				!_visibleGroupItems.Contains(SelectedGroupItem))
			{
				SelectedGroupItem.IsSelected = false;
				SelectedGroupItem = null;
			}

			_blocked = false;
			this.groupFilter_CollectionChanged(null, null);
		}

		internal void RefreshHeader()
		{
			_header.Refresh();
		}
		#endregion

		#region Settings
		/// <summary>
		/// Gets a settings container.
		/// </summary>
		[C1Category("Behavior")]
		[C1Description("C1ScheduleSettings", "The C1ScheduleSettings object.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public C1ScheduleSettings Settings
		{
			get
			{
				return _settings;
			}
		}

		#region Appointment list sorting

		/// <summary>
		/// Gets or sets a comparison function to use for sorting appointments.
		/// If not specified, the default comparer is used.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Comparison<Appointment> AppointmentComparison
		{
			// Falls back to Compare when unset; assigning null restores that default on the next
			// read.
			get
			{
				if (_appointmentComparison == null)
				{
					_appointmentComparison = new Comparison<Appointment>(this.Compare);
				}
				return _appointmentComparison;
			}
			set
			{
				_appointmentComparison = value;
			}
		}

		/// <summary>
		/// Default method for appointment comparison.
		/// </summary>
		/// <param name="x"></param>
		/// <param name="y"></param>
		/// <returns></returns>
		public int Compare(Appointment x, Appointment y)
		{
			// Orders by start, then by subject ignoring case in the calendar's culture, then by
			// GetHashCode values, so appointments with the same start and subject still get an
			// order. Example: "lunch" and "Budget", both at 9:00, sort "Budget" first.
			int res = x.Start.CompareTo(y.Start);

			if (res == 0)
				res = String.Compare(x.Subject, y.Subject, true, this.CalendarInfo.CultureInfo);

			if (res == 0)
				res = x.GetHashCode().CompareTo(y.GetHashCode());

			return res;
		}
		#endregion
		#endregion
		#endregion
	}
}
