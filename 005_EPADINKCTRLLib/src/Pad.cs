using System;
using System.Runtime.InteropServices;
namespace EPADINKCTRLLib
{
    /// <summary>
    /// The pad control's coclass interface: its methods and its events.
    /// </summary>
    [ComImport()]
    [Guid("374CF3AA-84A9-46A4-909D-1E45BE34AEAD")]
    [CoClass(typeof(PadClass))]
    public interface Pad : IPad, _IPadEvents_Event
    {
    }

    /// <summary>
    /// The events of _IPadEvents as .NET events; _IPadEvents_EventProvider advises the pad for
    /// them.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(_IPadEvents), typeof(_IPadEvents_EventProvider))]
    public interface _IPadEvents_Event
    {
        event _IPadEvents_OnHandleDataEventHandler OnHandleData;
        event _IPadEvents_OnPenMoveEventHandler OnPenMove;
    }

    /// <summary>
    /// The ids the pad reports in OnHandleData's EventID for the buttons that CreateScreen draws.
    /// </summary>
    public enum Events
    {
        eventBtnOK = 1,
        eventBtnNext = 6,
        eventBtnPrev = 7,
        eventBtnDone = 10,
    }
}
