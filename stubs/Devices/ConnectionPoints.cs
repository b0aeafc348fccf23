// Stand-in for COM connection points: how the device stand-ins hand their events to the sinks
// that the ActiveX host (AxHost) and the interop event providers advise.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Devices
{
    public class ConnectionPoints : IConnectionPointContainer
    {
        const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200);
        readonly Dictionary<Guid, Point> points = new Dictionary<Guid, Point>();

        public ConnectionPoints(params Type[] eventInterfaces)
        {
            foreach (Type type in eventInterfaces)
                points[type.GUID] = new Point(this, type.GUID);
        }

        /// <summary>Calls every sink advised for the event interface T.</summary>
        public void Raise<T>(Action<T> call)
        {
            foreach (object sink in points[typeof(T).GUID].Sinks.Values.ToList())
                call((T)sink);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            // Throws NotImplementedException, whereas a COM connection point container's
            // EnumConnectionPoints hands back an enumerator of its points.
            throw new NotImplementedException();
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            Point point;
            if (!points.TryGetValue(riid, out point))
                throw new COMException("No connection point for " + riid, CONNECT_E_NOCONNECTION);
            ppCP = point;
        }

        class Point : IConnectionPoint
        {
            readonly ConnectionPoints container;
            readonly Guid iid;
            int lastCookie;
            public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();

            public Point(ConnectionPoints container, Guid iid)
            {
                this.container = container;
                this.iid = iid;
            }

            public void Advise(object pUnkSink, out int pdwCookie)
            {
                pdwCookie = ++lastCookie;
                // Any object is kept without checking that it implements the event interface,
                // whereas COM answers CONNECT_E_CANNOTCONNECT; a wrong sink here fails only at the
                // cast in Raise.
                Sinks[pdwCookie] = pUnkSink;
            }

            public void Unadvise(int dwCookie)
            {
                // An unknown cookie is silently ignored here, whereas COM's Unadvise reports
                // CONNECT_E_NOCONNECTION.
                Sinks.Remove(dwCookie);
            }

            public void GetConnectionInterface(out Guid pIID)
            {
                pIID = iid;
            }

            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
            {
                ppCPC = container;
            }

            public void EnumConnections(out IEnumConnections ppEnum)
            {
                throw new NotImplementedException();
            }
        }
    }
}
