/*
 * Links to a COM object's events through connection points. The constructor stores the object as a
 * UCOMIConnectionPointContainer. Init then looks up the connection point for the event interface
 * and creates the list for sink helpers.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace SeeMe
{
    internal sealed class __RoboMatic_EventProvider : __RoboMatic_Event, IDisposable
    {
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private UCOMIConnectionPoint m_ConnectionPoint;
        private void Init()
        {
            UCOMIConnectionPoint connectionPoint = null;
            // The event interface id is built from its raw 16 bytes, and FindConnectionPoint uses
            // it to pick the connection point.
            Guid eventInterfaceId = new Guid(new byte[] { 214, 1, 170, 53, 187, 32, 155, 69, 159, 133, 117, 166, 232, 98, 39, 34 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        public __RoboMatic_EventProvider(object RCWObj)
        {
            // This cast throws InvalidCastException if the object is not a connection point
            // container.
            this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer)RCWObj;
        }
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
    }
}
