/*
 * Exposes the grid control's outgoing COM events as .NET events by giving each subscribed handler
 * its own connection to the control's connection point. Every add accessor takes the instance
 * lock, lets InitDMSFlexGridEvents look up the connection point on first use, then creates a sink
 * helper, advises it, and keeps that sink with its cookie in a shared list. Every remove accessor
 * scans the list for the first sink holding an equal delegate for the same event, drops it and
 * unadvises its cookie. Removing the last sink clears both fields, so the next add starts again
 * from the lookup. Dispose invokes Finalize through reflection and then suppresses finalization.
 */
namespace MSFlexGridLib
{
	[System.Runtime.InteropServices.GuidAttribute("6262D3A0-531B-11CF-91F6-C2863C385E30")]
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class MSFlexGrid : MSFlexGridLib.__MSFlexGrid, MSFlexGridLib.DMSFlexGridEvents_Event
	{
		/// <summary>
		/// Sink helpers that are currently advised, one per added handler, in the order they were
		/// added. Each holds a single delegate and the cookie needed to unadvise it. The list is
		/// null before the first add and again after the last remove.
		/// </summary>
		private System.Collections.ArrayList m_aDMSFlexGridEventsHelpers;
		/// <summary>
		/// Connection point for the event interface. Null means it was never looked up or was
		/// released by the last remove, and add accessors treat that null as the cue to call
		/// InitDMSFlexGridEvents. It is set and cleared together with the helper list.
		/// </summary>
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_DMSFlexGridEventsCP;
		/// <summary>
		/// Looks up the event connection point and starts an empty helper list. Callers use it only
		/// while holding the instance lock and only when the connection point field is null, when
		/// the list is null too, so no list with advised sinks is ever replaced.
		/// </summary>
		void InitDMSFlexGridEvents()
		{
			System.Runtime.InteropServices.UCOMIConnectionPoint connectionPoint = null;
			// The cast succeeds only when the object supports the container interface. Otherwise
			// it throws InvalidCastException before either field is assigned.
			System.Runtime.InteropServices.UCOMIConnectionPointContainer connectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer) this;
			// Interface identifier of the control's outgoing event interface, the one the sink
			// helper implements; the control calls only sinks of that interface.
			System.Guid connectionPointGuid = typeof(MSFlexGridLib.DMSFlexGridEvents).GUID;
			// The lookup is by interface identifier. The returned point is the one that every
			// later Advise and Unadvise call goes through.
			connectionPointContainer.FindConnectionPoint(ref connectionPointGuid, out connectionPoint);
			m_DMSFlexGridEventsCP = connectionPoint;
			// The list is created only after the connection point is stored. If the lookup throws,
			// both fields stay null and the next add tries again.
			m_aDMSFlexGridEventsHelpers = new System.Collections.ArrayList();
		}
		/// <summary>
		/// Subscribes one handler by giving it a sink of its own. For example, adding three
		/// handlers, to this event or to any others, makes three separate Advise connections and
		/// three list entries.
		/// </summary>
		public override void add_OLEDragDrop(MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler value)
		{
			// Locking on the instance serializes every add and remove, so the lazy lookup and the
			// list edits cannot interleave. The finally block releases the lock even when Advise
			// throws.
			System.Threading.Monitor.Enter(this);
			try
			{
				// Null here means no sink is advised, either because nothing was added yet or
				// because the last sink was removed. In both cases the lookup runs again.
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				// A fresh helper is made for each add. Only this event's delegate field is
				// assigned on it here.
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				// Advise registers the sink with the control and returns the cookie that
				// identifies this one connection. If it throws, the sink never reaches the list.
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				// The cookie is kept on the sink because the matching remove passes it back to
				// Unadvise.
				sh.m_dwCookie = cookie;
				sh.m_OLEDragDropDelegate = value;
				// The sink is stored only after Advise returned, so every entry in the list has
				// been advised.
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Unsubscribes the first sink whose OLEDragDrop delegate equals value. Delegate equality
		/// compares target and method, so the caller must pass the same method on the same object
		/// it used when adding. A handler that was never added, or a call made when no sinks exist,
		/// changes nothing.
		/// </summary>
		public override void remove_OLEDragDrop(MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// Count is taken before the loop and is not re-read after RemoveAt. This is why
				// the loop must end with break right after a removal. With no sink yet, or none
				// left, there is no list and nothing to remove.
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					// The null check passes over entries whose field for this event was not
					// assigned, which includes sinks added for other events.
					if ((sh.m_OLEDragDropDelegate != null) && (sh.m_OLEDragDropDelegate.Equals(value)))
					{
						// Only the first match is removed. A handler added twice has two sinks:
						// after two adds and one remove, one sink still delivers the event.
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						// count is the size before RemoveAt, so 1 means the list is now empty.
						// With one Click and one Scroll handler, removing Scroll sees count 2 and
						// keeps both fields. Removing Click afterwards sees count 1 and clears
						// them.
						if (count == 1)
						{
							// Dropping both references returns the class to its initial state, and
							// the next add repeats InitDMSFlexGridEvents.
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Follows the add pattern above for OLEDragOver: one new advised sink per call, stored
		/// with its cookie.
		/// </summary>
		public override void add_OLEDragOver(MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// The connection point is shared with every other event, so a sink added earlier
				// for any event means no lookup happens here.
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_OLEDragOverDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first sink holding an OLEDragOver delegate equal to value. Sinks for other
		/// events are skipped, even when they wrap the same method.
		/// </summary>
		public override void remove_OLEDragOver(MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// When the list is null, count is 0 and the loop body never runs, so no field is
				// read through a null reference.
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_OLEDragOverDelegate != null) && (sh.m_OLEDragOverDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						// Clearing happens only when this removal empties the list. Sinks for
						// other events still need the connection point while any remain.
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds an OLECompleteDrag handler. The cookie and the delegate are both on the sink before
		/// it enters the list.
		/// </summary>
		public override void add_OLECompleteDrag(MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_OLECompleteDragDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes an OLECompleteDrag handler by delegate equality, and unadvises the connection
		/// that belonged to that sink alone.
		/// </summary>
		public override void remove_OLECompleteDrag(MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_OLECompleteDragDelegate != null) && (sh.m_OLECompleteDragDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						// The cookie passed here is the one Advise returned for this sink, so only
						// this sink's connection ends.
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds an OLESetData handler through a sink and connection of its own.
		/// </summary>
		public override void add_OLESetData(MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_OLESetDataDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the earliest-added OLESetData sink that matches value, then stops scanning.
		/// </summary>
		public override void remove_OLESetData(MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_OLESetDataDelegate != null) && (sh.m_OLESetDataDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds an OLEGiveFeedback handler. If Advise throws, the exception leaves after the lock
		/// is released and nothing is recorded.
		/// </summary>
		public override void add_OLEGiveFeedback(MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_OLEGiveFeedbackDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes an OLEGiveFeedback handler. When no entry matches, the loop ends without any
		/// Unadvise call.
		/// </summary>
		public override void remove_OLEGiveFeedback(MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_OLEGiveFeedbackDelegate != null) && (sh.m_OLEGiveFeedbackDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds an OLEStartDrag handler under the instance lock, looking up the connection point
		/// first when none is held.
		/// </summary>
		public override void add_OLEStartDrag(MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_OLEStartDragDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes an OLEStartDrag handler. The scan order is the order of adding, so the oldest
		/// equal registration goes first.
		/// </summary>
		public override void remove_OLEStartDrag(MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_OLEStartDragDelegate != null) && (sh.m_OLEStartDragDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a Compare handler. Each handler gets its own sink, so the control calls one sink
		/// per registration.
		/// </summary>
		public override void add_Compare(MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_CompareDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a Compare handler along with its sink's connection.
		/// </summary>
		public override void remove_Compare(MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_CompareDelegate != null) && (sh.m_CompareDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a Scroll handler as a separately advised sink.
		/// </summary>
		public override void add_Scroll(MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_ScrollDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a Scroll handler. For example, with sinks for Click, Scroll and Scroll in that
		/// order, this removes the entry at index 1 and leaves two entries.
		/// </summary>
		public override void remove_Scroll(MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_ScrollDelegate != null) && (sh.m_ScrollDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a LeaveCell handler, storing its cookie on the new sink for later Unadvise.
		/// </summary>
		public override void add_LeaveCell(MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_LeaveCellDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first LeaveCell sink equal to value and ends its connection.
		/// </summary>
		public override void remove_LeaveCell(MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_LeaveCellDelegate != null) && (sh.m_LeaveCellDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds an EnterCell handler through the shared connection point.
		/// </summary>
		public override void add_EnterCell(MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_EnterCellDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes an EnterCell handler. The fields are reset only if it was the last sink of any
		/// event.
		/// </summary>
		public override void remove_EnterCell(MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_EnterCellDelegate != null) && (sh.m_EnterCellDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a RowColChange handler with its own advised sink.
		/// </summary>
		public override void add_RowColChange(MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_RowColChangeDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a RowColChange handler by delegate equality. A second, equal registration stays
		/// until it is removed separately.
		/// </summary>
		public override void remove_RowColChange(MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_RowColChangeDelegate != null) && (sh.m_RowColChangeDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a SelChange handler under the same lock as every other accessor.
		/// </summary>
		public override void add_SelChange(MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_SelChangeDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a SelChange handler and unadvises that sink's cookie.
		/// </summary>
		public override void remove_SelChange(MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_SelChangeDelegate != null) && (sh.m_SelChangeDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a MouseUp handler as one more entry in the shared sink list.
		/// </summary>
		public override void add_MouseUp(MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_MouseUpDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first MouseUp sink equal to value.
		/// </summary>
		public override void remove_MouseUp(MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_MouseUpDelegate != null) && (sh.m_MouseUpDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a MouseMove handler. A repeated add of the same handler creates a second sink and
		/// connection.
		/// </summary>
		public override void add_MouseMove(MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_MouseMoveDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes one MouseMove registration, so each earlier add needs its own remove.
		/// </summary>
		public override void remove_MouseMove(MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_MouseMoveDelegate != null) && (sh.m_MouseMoveDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a MouseDown handler, looking up the connection point first when no sink is held.
		/// </summary>
		public override void add_MouseDown(MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_MouseDownDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a MouseDown handler and releases the shared state if that sink was the last one.
		/// </summary>
		public override void remove_MouseDown(MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_MouseDownDelegate != null) && (sh.m_MouseDownDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a KeyUp handler with its own cookie-bearing sink.
		/// </summary>
		public override void add_KeyUp(MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_KeyUpDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first KeyUp sink equal to value.
		/// </summary>
		public override void remove_KeyUp(MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_KeyUpDelegate != null) && (sh.m_KeyUpDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a KeyPress handler through a newly advised sink.
		/// </summary>
		public override void add_KeyPress(MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_KeyPressDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a KeyPress handler. When no sinks are held, there is nothing to scan and nothing
		/// changes.
		/// </summary>
		public override void remove_KeyPress(MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_KeyPressDelegate != null) && (sh.m_KeyPressDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a DblClick handler as a separately advised sink.
		/// </summary>
		public override void add_DblClick(MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_DblClickDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first DblClick sink equal to value and ends its connection.
		/// </summary>
		public override void remove_DblClick(MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_DblClickDelegate != null) && (sh.m_DblClickDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a KeyDown handler under the instance lock.
		/// </summary>
		public override void add_KeyDown(MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_KeyDownDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes a KeyDown handler. Clearing the fields depends on the size of the whole list,
		/// not on how many KeyDown sinks it holds.
		/// </summary>
		public override void remove_KeyDown(MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_KeyDownDelegate != null) && (sh.m_KeyDownDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a Click handler. The connection point lookup happens here when no sink is held.
		/// </summary>
		public override void add_Click(MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_DMSFlexGridEventsCP == null)
					InitDMSFlexGridEvents();
				MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = new MSFlexGridLib.DMSFlexGridEvents_SinkHelper();
				int cookie = 0;
				m_DMSFlexGridEventsCP.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_ClickDelegate = value;
				m_aDMSFlexGridEventsHelpers.Add(sh);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first Click sink equal to value and stops scanning once it is found.
		/// </summary>
		public override void remove_Click(MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				int count = (m_aDMSFlexGridEventsHelpers == null) ? 0 : m_aDMSFlexGridEventsHelpers.Count;
				for (int index = 0; index < count; ++index)
				{
					MSFlexGridLib.DMSFlexGridEvents_SinkHelper sh = (MSFlexGridLib.DMSFlexGridEvents_SinkHelper) m_aDMSFlexGridEventsHelpers[index];
					if ((sh.m_ClickDelegate != null) && (sh.m_ClickDelegate.Equals(value)))
					{
						m_aDMSFlexGridEventsHelpers.RemoveAt(index);
						m_DMSFlexGridEventsCP.Unadvise(sh.m_dwCookie);
						// For example, with Click as the only sink left, count is 1 and both the
						// connection point and the list are released.
						if (count == 1)
						{
							m_DMSFlexGridEventsCP = null;
							m_aDMSFlexGridEventsHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// The constructor does no setup. The event connection point is looked up by the first add
		/// accessor, not here.
		/// </summary>
		public MSFlexGrid()
		{
		}
		/// <summary>
		/// Dispose calls Finalize through reflection because C# does not allow calling Finalize
		/// directly. The binding flags select the nonpublic instance method declared on object.
		/// </summary>
		public virtual void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			// Tells the garbage collector not to run the finalizer again for this instance once
			// Dispose has invoked it.
			System.GC.SuppressFinalize(this);
		}
	}
}
