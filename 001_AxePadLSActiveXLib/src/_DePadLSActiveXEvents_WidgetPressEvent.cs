namespace AxePadLSActiveXLib {
    /// <summary>
    /// C# strongly typed delegate for _DePadLSActiveXEvents_Event.WidgetPress
    /// </summary>
    public delegate void _DePadLSActiveXEvents_WidgetPressEventHandler(System.Object sender,  _DePadLSActiveXEvents_WidgetPressEvent e);
    
    /// <summary>
    /// Strongly typed event args for <see cref="ePadLSActiveXLib._DePadLSActiveXEvents_Event.WidgetPress"/>
    /// </summary>
    public class _DePadLSActiveXEvents_WidgetPressEvent {
        
        /// <summary>
        /// Only the id is delivered, so a handler has to look up the widget itself to act on the
        /// press.
        /// </summary>
        public short widgetID;
        
        /// <summary>
        /// Constructor for _DePadLSActiveXEvents_Event.WidgetPressEvent 
        /// </summary>
        /// <param name="widgetID">Type: int16</param>
        public _DePadLSActiveXEvents_WidgetPressEvent(short widgetID) {
            this.widgetID = widgetID;
        }
    }
}
