using System;
using System.Reflection;
using System.Runtime.InteropServices;

namespace Charge
{
	/// <summary>
	/// Sink helper is a sealed class implementing the control's event source
	/// interface (__OCXCharge). It receives the event sink COM callbacks and 
	/// translates them into delegate invocations.
	/// This class holds a delegate for each event in the event source interface.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __OCXCharge_SinkHelper : __OCXCharge
	{
		/// <summary>
		/// Holds one helper function delegate for each event defined 
		/// in the __OCXCharge interface. 
		/// </summary>
		public __OCXCharge_ResizeEventHandler m_ResizeDelegate;
		/// <summary>
		/// Each sink carries exactly one non-null delegate, so a helper's delegate fields act as a
		/// tag that the remove_ methods search by event.
		/// </summary>
		public __OCXCharge_FinishEventHandler m_FinishDelegate;
		public __OCXCharge_ClickEventHandler m_ClickDelegate;
		public __OCXCharge_DblClickEventHandler m_DblClickDelegate;
		public __OCXCharge_KeyDownEventHandler m_KeyDownDelegate;
		public __OCXCharge_KeyPressEventHandler m_KeyPressDelegate;
		public __OCXCharge_KeyUpEventHandler m_KeyUpDelegate;
		public __OCXCharge_MouseDownEventHandler m_MouseDownDelegate;
		public __OCXCharge_MouseMoveEventHandler m_MouseMoveDelegate;
		public __OCXCharge_MouseUpEventHandler m_MouseUpDelegate;
		public __OCXCharge_ErrorEventHandler m_ErrorDelegate;

		/// <summary>
		/// This field holds the connection cookie for this connection point!
		/// </summary>
		public int m_dwCookie;
		
		/// <summary>
		/// Implements the Resize event method.
		/// </summary>
		public void Resize()
		{
			// This call will be made thru the event provider class.
			if(m_ResizeDelegate != null)
				m_ResizeDelegate();
		}
		
		/// <summary>
		/// Implements the Finish event method.
		/// </summary>
		public void Finish()
		{
			// This call will be made thru the event provider class.
			if(m_FinishDelegate != null)
				m_FinishDelegate();
		}
		
		/// <summary>
		/// Implements the Click event method.
		/// </summary>
		public void Click()
		{
			// This call will be made thru the event provider class.
			if(m_ClickDelegate != null)
				m_ClickDelegate();
		}
		
		/// <summary>
		/// Implements the DblClick event method.
		/// </summary>
		public void DblClick()
		{
			// This call will be made thru the event provider class.
			if(m_DblClickDelegate != null)
				m_DblClickDelegate();
		}
		
		/// <summary>
		/// Implements the KeyDown event method.
		/// </summary>
		public void KeyDown(ref System.Int16 a, ref System.Int16 b)
		{
			// This call will be made thru the event provider class.
			if(m_KeyDownDelegate != null)
				m_KeyDownDelegate(ref a, ref b);
		}
		
		/// <summary>
		/// Implements the KeyPress event method.
		/// </summary>
		public void KeyPress(ref System.Int16 a)
		{
			// This call will be made thru the event provider class.
			if(m_KeyPressDelegate != null)
				m_KeyPressDelegate(ref a);
		}
		
		/// <summary>
		/// Implements the KeyUp event method.
		/// </summary>
		public void KeyUp(ref System.Int16 a, ref System.Int16 b)
		{
			// This call will be made thru the event provider class.
			if(m_KeyUpDelegate != null)
				m_KeyUpDelegate(ref a, ref b);
		}
		
		/// <summary>
		/// Implements the MouseDown event method.
		/// </summary>
		public void MouseDown(ref System.Int16 a, ref System.Int16 b, ref System.Single c, ref System.Single d)
		{
			// This call will be made thru the event provider class.
			if(m_MouseDownDelegate != null)
				m_MouseDownDelegate(ref a, ref b, ref c, ref d);
		}
		
		/// <summary>
		/// Implements the MouseMove event method.
		/// </summary>
		public void MouseMove(ref System.Int16 a, ref System.Int16 b, ref System.Single c, ref System.Single d)
		{
			// This call will be made thru the event provider class.
			if(m_MouseMoveDelegate != null)
				m_MouseMoveDelegate(ref a, ref b, ref c, ref d);
		}
		
		/// <summary>
		/// Implements the MouseUp event method.
		/// </summary>
		public void MouseUp(ref System.Int16 a, ref System.Int16 b, ref System.Single c, ref System.Single d)
		{
			// This call will be made thru the event provider class.
			if(m_MouseUpDelegate != null)
				m_MouseUpDelegate(ref a, ref b, ref c, ref d);
		}
		
		/// <summary>
		/// Implements the Error event method.
		/// </summary>
		public void Error()
		{
			// This call will be made thru the event provider class.
			if(m_ErrorDelegate != null)
				m_ErrorDelegate();
		}
		
		/// <summary>
		/// Internal so that only the event provider creates sinks; each one is advised before its
		/// delegate is set.
		/// </summary>
		internal __OCXCharge_SinkHelper()
		{
			// A cookie of 0 means the sink has not yet been advised on the connection point.
			m_dwCookie = 0;
			m_ResizeDelegate = null;
			m_FinishDelegate = null;
			m_ClickDelegate = null;
			m_DblClickDelegate = null;
			m_KeyDownDelegate = null;
			m_KeyPressDelegate = null;
			m_KeyUpDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_ErrorDelegate = null;
		}
	}

	/// <summary>
	/// The event provider connects event handler delegates to the control's
	/// connection point, using one sink helper per handler.
	/// </summary>
	internal sealed partial class __OCXCharge_EventProvider : __OCXCharge_Event, IDisposable
	{
		/// <summary>
		/// Obtained once in the constructor; Init asks it for the connection point each time the
		/// last handler has been removed.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds every advised sink; null until the first add and again after the last remove,
		/// together with m_ConnectionPoint.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		
		/// <summary>
		/// This method initializes the connection point.
		/// </summary>
		private void Init()
		{
			// When we first advise on the connection point, 
			// initialize the event sink helper array list.
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
			// This IID must match the control's __OCXCharge source interface, or
			// FindConnectionPoint will find no connection point.
			Guid refGUID = new Guid("45956E56-DAAD-465F-9038-62B1F3171F13");
			m_ConnectionPointContainer.FindConnectionPoint(ref refGUID, out tmp);
			m_ConnectionPoint = tmp;
			// The list is created only here, so any add must call Init whenever m_ConnectionPoint
			// is null.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}
		
		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_Resize(__OCXCharge_ResizeEventHandler handler)
		{
			// All add_ and remove_ methods lock the same object, so the connection point, the list
			// and the cookies change together.
			lock(this)
			{
				// Lazy setup: no connection point is held while no handler is attached, and Init
				// runs again after the last remove.
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// If Advise throws, the sink is never added to the list, so nothing is left to
				// unadvise.
				m_ConnectionPoint.Advise(aSink, out cookie);
				// The cookie is the only key Unadvise accepts, so it has to be stored on the sink
				// that owns it.
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_ResizeDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_Resize(__OCXCharge_ResizeEventHandler handler)
		{
			// Shares the lock with the add_ methods, so a remove cannot run while Init or Advise
			// is only half done.
			lock(this)
			{ 
				// When no handler was ever added, or the last one is gone, removing is a no-op and
				// does not throw.
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					// count is taken before RemoveAt; the loop is safe only because it breaks
					// right after removing one item.
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Delegate.Equals compares target and method, so an equal delegate created
						// elsewhere still matches; only the first match is removed.
						if(aSink.m_ResizeDelegate != null && aSink.m_ResizeDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// count is the size before removal, so count <= 1 means the list
								// is now empty; the next add then calls Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							// Leaving now stops the loop from reading past the end of a list that
							// has just shrunk, or from touching the nulled list.
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_Finish(__OCXCharge_FinishEventHandler handler)
		{
			// Same scheme as add_Resize: lazy Init, one advised sink for each handler, done under
			// the lock.
			lock(this)
			{
				// Init also builds the list that is filled below, so this check has to run first.
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The sink is advised before the delegate is set, so a Finish event fired in
				// between reaches a null delegate and is dropped.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_FinishDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_Finish(__OCXCharge_FinishEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the Finish delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks made by add_Finish have this delegate set, so sinks for other
						// events are skipped.
						if(aSink.m_FinishDelegate != null && aSink.m_FinishDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// Releasing the connection point while other sinks remain advised
								// would strand their cookies; hence the empty-list check.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_Click(__OCXCharge_ClickEventHandler handler)
		{
			// Same scheme as add_Resize, applied to the Click delegate.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// Each handler gets its own cookie, so adding the same handler twice advises two
				// sinks and the event reaches it twice.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_ClickDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_Click(__OCXCharge_ClickEventHandler handler)
		{
			// One call removes a single sink; a handler added twice needs two removes.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Matching is by value, and the null check skips sinks made for other
						// events.
						if(aSink.m_ClickDelegate != null && aSink.m_ClickDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// The connection point is released only when the removed sink was
								// the last one left.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_DblClick(__OCXCharge_DblClickEventHandler handler)
		{
			// Same scheme as add_Resize, applied to the DblClick delegate.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The cookie is kept on the sink so that remove_DblClick can unadvise it later.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_DblClickDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_DblClick(__OCXCharge_DblClickEventHandler handler)
		{
			lock(this)
			{ 
				// Guards against a remove before any add, or a second remove after the list was
				// reset.
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Null check first, because most sinks in the list belong to other events.
						if(aSink.m_DblClickDelegate != null && aSink.m_DblClickDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// The connection point and the list are reset together so that the
								// next add sees m_ConnectionPoint == null.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_KeyDown(__OCXCharge_KeyDownEventHandler handler)
		{
			// Same scheme as add_Resize; the KeyDown parameters are passed by ref through to the
			// handler.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The cookie is kept on the sink so that this one advise can be undone later.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_KeyDownDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_KeyDown(__OCXCharge_KeyDownEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the KeyDown delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// The first sink whose KeyDown delegate equals the handler is removed;
						// later duplicates stay.
						if(aSink.m_KeyDownDelegate != null && aSink.m_KeyDownDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// Runs only when no sinks for any event remain.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_KeyPress(__OCXCharge_KeyPressEventHandler handler)
		{
			// Same scheme as add_Resize; the KeyPress parameter is passed by ref.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The sink is advised before the list is updated; a failed Advise leaves the list
				// unchanged.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_KeyPressDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_KeyPress(__OCXCharge_KeyPressEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the KeyPress delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Value equality on the delegate picks out the sink that add_KeyPress
						// made.
						if(aSink.m_KeyPressDelegate != null && aSink.m_KeyPressDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// The last sink is gone, so the connection point is released and
								// found again on the next add.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_KeyUp(__OCXCharge_KeyUpEventHandler handler)
		{
			// Same scheme as add_Resize, applied to the KeyUp delegate.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// Each sink is advised separately, one cookie per handler.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_KeyUpDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_KeyUp(__OCXCharge_KeyUpEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the KeyUp delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks made for other events have a null KeyUp delegate and are skipped.
						if(aSink.m_KeyUpDelegate != null && aSink.m_KeyUpDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// count is the size before RemoveAt, so this runs only when the
								// list has just become empty.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_MouseDown(__OCXCharge_MouseDownEventHandler handler)
		{
			// Same scheme as add_Resize; the four MouseDown parameters are passed by ref.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The sink is advised before its delegate is set, so an early MouseDown is
				// dropped.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_MouseDownDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_MouseDown(__OCXCharge_MouseDownEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the MouseDown delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// The first matching sink is removed and the others are left in place.
						if(aSink.m_MouseDownDelegate != null && aSink.m_MouseDownDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// Released only after the last sink has been unadvised.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_MouseMove(__OCXCharge_MouseMoveEventHandler handler)
		{
			// Same scheme as add_Resize, applied to the MouseMove delegate.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// MouseMove handlers get their own sink and cookie, like every other event.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_MouseMoveDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_MouseMove(__OCXCharge_MouseMoveEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the MouseMove delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// The sink is matched by delegate value, not by reference identity.
						if(aSink.m_MouseMoveDelegate != null && aSink.m_MouseMoveDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// Reset together with the list so that Init runs on the next add.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_MouseUp(__OCXCharge_MouseUpEventHandler handler)
		{
			// Same scheme as add_Resize, applied to the MouseUp delegate.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The cookie is stored right after Advise so the sink can always be unadvised.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_MouseUpDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_MouseUp(__OCXCharge_MouseUpEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the MouseUp delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks made by add_MouseUp can match here.
						if(aSink.m_MouseUpDelegate != null && aSink.m_MouseUpDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// Released only after the last sink has been unadvised.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// This method adds an event handler delegate to the helper. 
		/// </summary>
		public void add_Error(__OCXCharge_ErrorEventHandler handler)
		{
			// Same scheme as add_Resize, applied to the Error delegate.
			lock(this)
			{
				if(m_ConnectionPoint == null)
					Init();
				
				// We need to create a new event sink helper.
				__OCXCharge_SinkHelper aSink = new __OCXCharge_SinkHelper();

				// Adivse the event sink.
				int cookie;
				// The Error event takes no arguments; the sink only forwards the call.
				m_ConnectionPoint.Advise(aSink, out cookie);
				aSink.m_dwCookie = cookie;

				// Set the event handler delegate into the sink.
				aSink.m_ErrorDelegate = handler;

				// Save off the cookie and the helper in our array list.
				m_aEventSinkHelpers.Add(aSink);
			}
		}

		/// <summary>
		/// This method removes the specified delegate from the multicast delegate.
		/// </summary>
		public void remove_Error(__OCXCharge_ErrorEventHandler handler)
		{
			// Same matching and teardown as remove_Resize, applied to the Error delegate.
			lock(this)
			{ 
				if(m_aEventSinkHelpers != null)
				{
					// We must find the helper that holds this event handler.
					int count = m_aEventSinkHelpers.Count;
				
					for(int i = 0; i < count; i++)
					{
						__OCXCharge_SinkHelper aSink = (__OCXCharge_SinkHelper) m_aEventSinkHelpers[i];
						// A handler that was never added matches nothing, and the call returns
						// without change.
						if(aSink.m_ErrorDelegate != null && aSink.m_ErrorDelegate.Equals(handler))
						{
							// We found the matching helper!
							// Remove the helper from the list.
							m_aEventSinkHelpers.RemoveAt(i);
							
							// Unadvise the connection point.
							m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
							
							// If the list is empty then we need to release 
							// the connection point and null it out.
							if(count <= 1)
							{
								// The connection point is released only when the list is now
								// empty.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Set the list to null so it will 
								// get allocated next time around.
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}


		event __OCXCharge_ResizeEventHandler __OCXCharge_Event.Resize { add { add_Resize(value); } remove { remove_Resize(value); } }
		event __OCXCharge_ClickEventHandler __OCXCharge_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
		event __OCXCharge_DblClickEventHandler __OCXCharge_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
		event __OCXCharge_KeyDownEventHandler __OCXCharge_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
		event __OCXCharge_KeyPressEventHandler __OCXCharge_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
		event __OCXCharge_KeyUpEventHandler __OCXCharge_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
		event __OCXCharge_MouseDownEventHandler __OCXCharge_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
		event __OCXCharge_MouseMoveEventHandler __OCXCharge_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
		event __OCXCharge_MouseUpEventHandler __OCXCharge_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
		event __OCXCharge_FinishEventHandler __OCXCharge_Event.Finish { add { add_Finish(value); } remove { remove_Finish(value); } }
		event __OCXCharge_ErrorEventHandler __OCXCharge_Event.Error { add { add_Error(value); } remove { remove_Error(value); } }

		/// <summary>
		/// Constructor. Keep a reference to the connection point container for later.
		/// </summary>
		public __OCXCharge_EventProvider(object aContainer)
		{
			// Throws InvalidCastException if aContainer does not implement
			// IConnectionPointContainer; nothing is advised here.
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) aContainer;
		}

		/// <summary>
		/// Calls Object.Finalize through reflection, then suppresses the real finalizer so that it
		/// does not run a second time.
		/// </summary>
		public void Dispose()
		{
			// Run the finalizer now.
			typeof(object).GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
			// Called after the manual finalize, so the GC does not queue this object for
			// finalization again.
			System.GC.SuppressFinalize(this);
		}
	}
}
