namespace AxePadLSActiveXLib {
    /// <summary>
    /// C# strongly typed delegate for _DePadLSActiveXEvents_Event.KeyboardOutput
    /// </summary>
    public delegate void _DePadLSActiveXEvents_KeyboardOutputEventHandler(System.Object sender,  _DePadLSActiveXEvents_KeyboardOutputEvent e);
    
    /// <summary>
    /// Strongly typed event args for <see cref="ePadLSActiveXLib._DePadLSActiveXEvents_Event.KeyboardOutput"/>
    /// </summary>
    public class _DePadLSActiveXEvents_KeyboardOutputEvent {
        
        /// <summary>
        /// Handlers may set outputAccepted. This wrapper does not copy the value back to the
        /// control, so the change only affects later handlers on this same object.
        /// </summary>
        public string output;
        
        public bool outputAccepted;
        
        /// <summary>
        /// Constructor for _DePadLSActiveXEvents_Event.KeyboardOutputEvent 
        /// </summary>
        /// <param name="output">Type: BSTR</param>
        /// <param name="outputAccepted">Type: VARIANT_BOOL</param>
        public _DePadLSActiveXEvents_KeyboardOutputEvent(string output, bool outputAccepted) {
            // Output may be null if the control passes a null BSTR, and handlers should allow for
            // that.
            this.output = output;
            this.outputAccepted = outputAccepted;
        }
    }
}
