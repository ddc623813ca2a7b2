// Stand-in for the grid ActiveX control, which cannot be had here (no COM). It is the object behind
// an MSFlexGrid, as the control is behind the real wrapper: it exposes the connection point of the
// control's event interface, keeps the advised sinks by cookie, and Raise sends an event to every
// advised sink in turn, the way the control fires it (ref arguments return to the caller).
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using MSFlexGridLib;

namespace MSFlexGridStub
{
	public class FlexGridControl : MSFlexGrid, UCOMIConnectionPointContainer, UCOMIConnectionPoint
	{
		const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200);
		const int CONNECT_E_CANNOTCONNECT = unchecked((int)0x80040202);
		readonly SortedDictionary<int, DMSFlexGridEvents> sinks = new SortedDictionary<int, DMSFlexGridEvents>();
		int lastCookie;

		// Fires one event, e.g. Raise(s => s.KeyPress(ref key)), to each sink in the order advised.
		public void Raise(Action<DMSFlexGridEvents> fire)
		{
			foreach (DMSFlexGridEvents sink in new List<DMSFlexGridEvents>(sinks.Values))
				fire(sink);
		}

		public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
		{
			if (riid != typeof(DMSFlexGridEvents).GUID)
				throw new COMException("No connection point for " + riid, CONNECT_E_NOCONNECTION);
			ppCP = this;
		}

		public void Advise(object pUnkSink, out int pdwCookie)
		{
			DMSFlexGridEvents sink = pUnkSink as DMSFlexGridEvents;
			if (sink == null)
				throw new COMException("The sink does not implement DMSFlexGridEvents", CONNECT_E_CANNOTCONNECT);
			pdwCookie = ++lastCookie;
			sinks.Add(pdwCookie, sink);
		}

		public void Unadvise(int dwCookie)
		{
			if (!sinks.Remove(dwCookie))
				throw new COMException("No connection with cookie " + dwCookie, CONNECT_E_NOCONNECTION);
		}

		public void GetConnectionInterface(out Guid pIID)
		{
			pIID = typeof(DMSFlexGridEvents).GUID;
		}

		public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC)
		{
			ppCPC = this;
		}

		// Enumerating is optional for a connection point (E_NOTIMPL); nothing here enumerates.
		public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum)
		{
			throw new NotImplementedException();
		}

		public void EnumConnections(out UCOMIEnumConnections ppEnum)
		{
			throw new NotImplementedException();
		}
	}
}
