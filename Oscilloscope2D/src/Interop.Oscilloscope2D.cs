/*
 * Bridges the COM connection-point events of an oscilloscope object to .NET delegates for five
 * mouse events. The constructor only stores the object as a connection-point container. The first
 * add_ call runs Init, which looks up the connection point for a fixed interface GUID and creates
 * the helper list. Each add_ advises a fresh sink helper and keeps it with its cookie. Each
 * remove_ unadvises the first helper holding an equal delegate, and when that was the last helper
 * it releases the connection point so a later add_ starts over. Every add_ and remove_ body runs
 * under a lock on the provider instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using Microsoft.Win32;

namespace Oscilloscope2D
{
// __Oscilloscope_EventProvider is a class which implements the __Oscilloscope_Event interface.
// It uses connection point interfaces to connect to the COM object to implement
// the __Oscilloscope_Event functions and interface.

#region __Oscilloscope Class EventProvider Implementation
internal sealed partial class __Oscilloscope_EventProvider: __Oscilloscope_Event, IDisposable
{
//Private variables
#pragma warning disable 414
	private void Init()
	{
		System.Runtime.InteropServices.ComTypes.IConnectionPoint aCP = null;
		Guid aGuid = new Guid(new byte[]{0x6d, 0x21, 0x41, 0x6d, 
			0x82, 0xfa, 0x13, 0x46, 0x9f, 0x42, 0xcc, 0x87, 0x2c, 0x82, 0x32, 0x34});
		// Asks the container for the connection point that matches the GUID above; the result is
		// used for every later Advise and Unadvise.
		m_ConnectionPointContainer.FindConnectionPoint(ref aGuid, out aCP);
		m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)aCP;
		// The list is created here together with the connection point, so a null list means
		// nothing is currently advised.
		m_aEventSinkHelpers = new System.Collections.ArrayList();
		
	}
#pragma warning restore 414

	/// <summary>
	/// Set once by the constructor and kept for the provider's lifetime, so Init can run again
	/// after the connection point is released.
	/// </summary>
	private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
	/// <summary>
	/// Holds one sink helper per successful add_ call, in the order they were added; null whenever
	/// no connection point is held.
	/// </summary>
	private ArrayList				m_aEventSinkHelpers;
	/// <summary>
	/// Null until the first add_ call and again after the last helper is removed; add_ checks it to
	/// decide whether to call Init.
	/// </summary>
	private System.Runtime.InteropServices.ComTypes.IConnectionPoint	m_ConnectionPoint;


	//EventProvider for Click
	public void add_Click(__Oscilloscope_ClickEventHandler aHandler)
	{
		// Serializes lazy initialization and list changes across threads.
		lock(this)
		{
			// Also reconnects after a remove_ has released everything.
			if (m_ConnectionPoint == null) Init();
			int aCookie;
			__Oscilloscope_SinkHelper aSinkHelper = new __Oscilloscope_SinkHelper();
			// Advise hands back the cookie that Unadvise needs later, so the cookie is stored on
			// the helper itself.
			m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
			aSinkHelper.m_dwCookie = aCookie;
			aSinkHelper.m_ClickDelegate = aHandler;
			// Every call creates its own helper, so adding the same handler twice advises twice
			// and takes two remove_ calls to undo.
			m_aEventSinkHelpers.Add(aSinkHelper);
		}
	}

	public void remove_Click(__Oscilloscope_ClickEventHandler aHandler)
	{
		lock(this)
		{
			if (m_aEventSinkHelpers != null)
			{
				// The count is read once, but the loop breaks right after RemoveAt, so the
				// shortened list is never indexed with the old bound.
				int aCount = m_aEventSinkHelpers.Count;
				for (int aCtr = 0; aCtr < aCount; aCtr++)
				{
					__Oscilloscope_SinkHelper aSinkHelper = (__Oscilloscope_SinkHelper)m_aEventSinkHelpers[aCtr];
					// Helpers created for other events leave this field null and are skipped.
					// Delegate equality compares both the target and the method, and only the
					// first match is removed.
					if (aSinkHelper.m_ClickDelegate != null && aSinkHelper.m_ClickDelegate.Equals(aHandler))
					{
						m_aEventSinkHelpers.RemoveAt(aCtr);
						m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
						// aCount is the size before removal, so 1 means the list is now empty. For
						// example, after add_Click and add_MouseMove the count is 2, so removing
						// Click keeps the connection alive.
						if (aCount == 1)
						{
							// Drops this provider's runtime-callable-wrapper reference to the
							// connection point before the field is cleared.
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	}
	//EventProvider for Dblclick
	public void add_Dblclick(__Oscilloscope_DblclickEventHandler aHandler)
	{
		lock(this)
		{
			if (m_ConnectionPoint == null) Init();
			int aCookie;
			__Oscilloscope_SinkHelper aSinkHelper = new __Oscilloscope_SinkHelper();
			m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
			aSinkHelper.m_dwCookie = aCookie;
			// One helper serves exactly one event kind, because only the field for that event is
			// set.
			aSinkHelper.m_DblclickDelegate = aHandler;
			m_aEventSinkHelpers.Add(aSinkHelper);
		}
	}

	public void remove_Dblclick(__Oscilloscope_DblclickEventHandler aHandler)
	{
		lock(this)
		{
			if (m_aEventSinkHelpers != null)
			{
				int aCount = m_aEventSinkHelpers.Count;
				for (int aCtr = 0; aCtr < aCount; aCtr++)
				{
					__Oscilloscope_SinkHelper aSinkHelper = (__Oscilloscope_SinkHelper)m_aEventSinkHelpers[aCtr];
					// Uses the same search-and-release rules as remove_Click, but matches on the
					// Dblclick field.
					if (aSinkHelper.m_DblclickDelegate != null && aSinkHelper.m_DblclickDelegate.Equals(aHandler))
					{
						m_aEventSinkHelpers.RemoveAt(aCtr);
						m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
						if (aCount == 1)
						{
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	}
	//EventProvider for MouseDown
	public void add_MouseDown(__Oscilloscope_MouseDownEventHandler aHandler)
	{
		lock(this)
		{
			if (m_ConnectionPoint == null) Init();
			int aCookie;
			__Oscilloscope_SinkHelper aSinkHelper = new __Oscilloscope_SinkHelper();
			m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
			aSinkHelper.m_dwCookie = aCookie;
			// Uses the same lazy-init-and-advise sequence as add_Click.
			aSinkHelper.m_MouseDownDelegate = aHandler;
			m_aEventSinkHelpers.Add(aSinkHelper);
		}
	}

	public void remove_MouseDown(__Oscilloscope_MouseDownEventHandler aHandler)
	{
		lock(this)
		{
			if (m_aEventSinkHelpers != null)
			{
				int aCount = m_aEventSinkHelpers.Count;
				for (int aCtr = 0; aCtr < aCount; aCtr++)
				{
					__Oscilloscope_SinkHelper aSinkHelper = (__Oscilloscope_SinkHelper)m_aEventSinkHelpers[aCtr];
					// Only helpers that add_MouseDown created can match here.
					if (aSinkHelper.m_MouseDownDelegate != null && aSinkHelper.m_MouseDownDelegate.Equals(aHandler))
					{
						m_aEventSinkHelpers.RemoveAt(aCtr);
						m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
						if (aCount == 1)
						{
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	}
	//EventProvider for MouseMove
	public void add_MouseMove(__Oscilloscope_MouseMoveEventHandler aHandler)
	{
		lock(this)
		{
			if (m_ConnectionPoint == null) Init();
			int aCookie;
			__Oscilloscope_SinkHelper aSinkHelper = new __Oscilloscope_SinkHelper();
			m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
			aSinkHelper.m_dwCookie = aCookie;
			aSinkHelper.m_MouseMoveDelegate = aHandler;
			m_aEventSinkHelpers.Add(aSinkHelper);
		}
	}

	public void remove_MouseMove(__Oscilloscope_MouseMoveEventHandler aHandler)
	{
		lock(this)
		{
			if (m_aEventSinkHelpers != null)
			{
				int aCount = m_aEventSinkHelpers.Count;
				for (int aCtr = 0; aCtr < aCount; aCtr++)
				{
					__Oscilloscope_SinkHelper aSinkHelper = (__Oscilloscope_SinkHelper)m_aEventSinkHelpers[aCtr];
					// The first equal MouseMove handler in insertion order is the one that is
					// removed.
					if (aSinkHelper.m_MouseMoveDelegate != null && aSinkHelper.m_MouseMoveDelegate.Equals(aHandler))
					{
						m_aEventSinkHelpers.RemoveAt(aCtr);
						m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
						if (aCount == 1)
						{
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	}
	//EventProvider for MouseUp
	public void add_MouseUp(__Oscilloscope_MouseUpEventHandler aHandler)
	{
		lock(this)
		{
			if (m_ConnectionPoint == null) Init();
			int aCookie;
			__Oscilloscope_SinkHelper aSinkHelper = new __Oscilloscope_SinkHelper();
			m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
			aSinkHelper.m_dwCookie = aCookie;
			// The delegate is assigned after Advise returns, using the same order as the other
			// add_ methods.
			aSinkHelper.m_MouseUpDelegate = aHandler;
			m_aEventSinkHelpers.Add(aSinkHelper);
		}
	}

	public void remove_MouseUp(__Oscilloscope_MouseUpEventHandler aHandler)
	{
		lock(this)
		{
			if (m_aEventSinkHelpers != null)
			{
				int aCount = m_aEventSinkHelpers.Count;
				for (int aCtr = 0; aCtr < aCount; aCtr++)
				{
					__Oscilloscope_SinkHelper aSinkHelper = (__Oscilloscope_SinkHelper)m_aEventSinkHelpers[aCtr];
					if (aSinkHelper.m_MouseUpDelegate != null && aSinkHelper.m_MouseUpDelegate.Equals(aHandler))
					{
						m_aEventSinkHelpers.RemoveAt(aCtr);
						m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
						// When the last remaining helper of any kind is removed, the shared
						// connection point is released.
						if (aCount == 1)
						{
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	}
	//Constructor
	public __Oscilloscope_EventProvider(Object aObject)
	{
        // The cast fails for an object that is not a connection-point container; the connection
        // point itself is looked up only on the first add_.
        m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)aObject;
	}

	//Dispose Method
	public void Dispose()
	{
		// Only suppresses finalization; helpers that are still advised stay connected until they
		// are removed through the remove_ methods.
		GC.SuppressFinalize(this);
	}
}
#endregion
}
