/*
 * Forwards the explicit __Molecule_Event events to the provider's add and remove methods, and
 * tears down all remaining sinks under the same instance lock those methods take.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace MolControl
{
	internal sealed partial class __Molecule_EventProvider
	{
		/// <summary>
		/// Explicit implementation, so these events are reached only through a __Molecule_Event
		/// reference.
		/// </summary>
		event __Molecule_OKButtonClickEventHandler __Molecule_Event.OKButtonClick
		{
			add { add_OKButtonClick(value); }
			remove { remove_OKButtonClick(value); }
		}

		event __Molecule_HelpButtonClickEventHandler __Molecule_Event.HelpButtonClick
		{
			add { add_HelpButtonClick(value); }
			remove { remove_HelpButtonClick(value); }
		}

		/// <summary>
		/// Unadvises every sink still held and releases the connection point. Dispose calls it.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint != null)
				{
					foreach (__Molecule_SinkHelper sinkHelper in m_aEventSinkHelpers)
					{
						// Each cookie is the one Advise returned when that sink was added.
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
					}
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}
}
