/*
 * Relays each callback of the implemented COM event interface to the owning AxePadLSActiveX: every
 * handler copies its arguments into a matching event-args object and calls the parent's Raise
 * method with the parent as sender, so subscribers see the wrapper rather than this sink as the
 * event source.
 */
using System.Runtime.InteropServices;

namespace AxePadLSActiveXLib {
  /// <summary>
  /// With no generated class interface, COM reaches this object only through the event interface it
  /// implements.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  public class AxePadLSActiveXEventMulticaster :
    ePadLSActiveXLib._DePadLSActiveXEvents {

    private AxePadLSActiveX parent;

    /// <summary>
    /// The parent is stored unchecked; a null here would fail at the first forwarded event.
    /// </summary>
    public AxePadLSActiveXEventMulticaster(AxePadLSActiveX parent) {
      this.parent = parent;
    }

    /// <summary>
    /// Arguments pass through unchanged and in the same order into the event object.
    /// </summary>
    public virtual void FirePadData(int abs_x, int abs_y, int abs_z, 
      short fTouch, int dwTimestamp, int dwSeqenceNum) {
      _DePadLSActiveXEvents_FirePadDataEvent e = 
        new _DePadLSActiveXEvents_FirePadDataEvent(abs_x, abs_y, abs_z, 
          fTouch, dwTimestamp, dwSeqenceNum);
      parent.RaiseOnFirePadData(parent, e);
    }
    public virtual void WidgetCheck(short widgetID, bool @checked) {
      _DePadLSActiveXEvents_WidgetCheckEvent e = 
        new _DePadLSActiveXEvents_WidgetCheckEvent(widgetID, @checked);
      parent.RaiseOnWidgetCheck(parent, e);
    }
    public virtual void WidgetPress(short widgetID) {
      _DePadLSActiveXEvents_WidgetPressEvent e = 
        new _DePadLSActiveXEvents_WidgetPressEvent(widgetID);
      parent.RaiseOnWidgetPress(parent, e);
    }
    public virtual void KeyboardOutput(string output, bool outputAccepted) {
      _DePadLSActiveXEvents_KeyboardOutputEvent e = 
        new _DePadLSActiveXEvents_KeyboardOutputEvent(output, outputAccepted);
      parent.RaiseOnKeyboardOutput(parent, e);
    }
    public virtual void PinpadOutput(string output, bool outputAccepted) {
      _DePadLSActiveXEvents_PinpadOutputEvent e = 
        new _DePadLSActiveXEvents_PinpadOutputEvent(output, outputAccepted);
      parent.RaiseOnPinpadOutput(parent, e);
    }
  }
}
