namespace AxePadLSActiveXLib {
    /// <summary>
    /// C# strongly typed delegate for _DePadLSActiveXEvents_Event.WidgetCheck
    /// </summary>
    public delegate void _DePadLSActiveXEvents_WidgetCheckEventHandler(System.Object sender,  _DePadLSActiveXEvents_WidgetCheckEvent e);
    
    /// <summary>
    /// Strongly typed event args for <see cref="ePadLSActiveXLib._DePadLSActiveXEvents_Event.WidgetCheck"/>
    /// </summary>
    public class _DePadLSActiveXEvents_WidgetCheckEvent {
        
        /// <summary>
        /// The id is a short, as the control declares it. It should match the id of a widget
        /// registered through WidgetContainer.
        /// </summary>
        public short widgetID;
        
        /// <summary>
        /// The name is escaped with @ because checked is a C# keyword. Callers read it as
        /// e.@checked.
        /// </summary>
        public bool @checked;
        
        /// <summary>
        /// Constructor for _DePadLSActiveXEvents_Event.WidgetCheckEvent 
        /// </summary>
        /// <param name="widgetID">Type: int16</param>
        /// <param name="checked">Type: VARIANT_BOOL</param>
        public _DePadLSActiveXEvents_WidgetCheckEvent(short widgetID, bool @checked) {
            this.widgetID = widgetID;
            this.@checked = @checked;
        }
    }
}
