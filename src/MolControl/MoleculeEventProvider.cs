/*
 * Connects .NET handlers for two button-click events to a COM connection point. The connection
 * point is looked up lazily on the first add. Each add creates a sink helper, advises it and keeps
 * it in a list with its cookie and delegate. Each remove unadvises the first helper holding an
 * equal delegate, and once the last helper goes, releases the connection point and drops the list
 * so a later add starts over. Every add and remove locks on the instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace MolControl
{
	internal sealed partial class __Molecule_EventProvider : __Molecule_Event, IDisposable
	{
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;

		private System.Collections.ArrayList m_aEventSinkHelpers;

		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			UCOMIConnectionPoint connectionPoint = null;
			// Fixed event interface ID; FindConnectionPoint returns the connection point for it,
			// which the add methods then advise on.
			byte[] riidBytes = new byte[16] { 233, 25, 56, 167, 36, 0, 127, 67, 145, 69, 160, 52, 155, 133, 146, 29 };
			Guid riid = new Guid(riidBytes);
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_OKButtonClick(__Molecule_OKButtonClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__Molecule_SinkHelper sinkHelper = new __Molecule_SinkHelper();
				int cookie = 0;
				// Advise returns a cookie that remove needs later to Unadvise this exact helper.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				// Only this event's delegate is set, so the other event's remove skips this
				// helper.
				sinkHelper.m_OKButtonClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_OKButtonClick(__Molecule_OKButtonClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// No helper list is held before the first add or after the last removal.
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 < count)
				{
					while (true)
					{
						__Molecule_SinkHelper sinkHelper = (__Molecule_SinkHelper)m_aEventSinkHelpers[index];
						// Only the first match is removed, so a handler added twice needs two
						// removes; a handler never added runs index up to count and changes
						// nothing.
						if (sinkHelper.m_OKButtonClickDelegate != null && sinkHelper.m_OKButtonClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// count was read before RemoveAt, so 1 means the list is now empty:
							// the connection point is released and the next add runs Init again.
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						index++;
						if (index >= count)
						{
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void add_HelpButtonClick(__Molecule_HelpButtonClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__Molecule_SinkHelper sinkHelper = new __Molecule_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_HelpButtonClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_HelpButtonClick(__Molecule_HelpButtonClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 < count)
				{
					while (true)
					{
						__Molecule_SinkHelper sinkHelper = (__Molecule_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_HelpButtonClickDelegate != null && sinkHelper.m_HelpButtonClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						index++;
						if (index >= count)
						{
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public __Molecule_EventProvider(object pContainer)
		{
			// The cast throws if the object is not a connection point container.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)pContainer;
		}

		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
