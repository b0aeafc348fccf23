namespace AxePadLSActiveXLib {
    /// <summary>
    /// C# strongly typed delegate for _DePadLSActiveXEvents_Event.PinpadOutput
    /// </summary>
    public delegate void _DePadLSActiveXEvents_PinpadOutputEventHandler(System.Object sender,  _DePadLSActiveXEvents_PinpadOutputEvent e);
    
    /// <summary>
    /// Strongly typed event args for <see cref="ePadLSActiveXLib._DePadLSActiveXEvents_Event.PinpadOutput"/>
    /// </summary>
    public class _DePadLSActiveXEvents_PinpadOutputEvent {
        
        /// <summary>
        /// Same shape as the keyboard event. Setting outputAccepted here is likewise not sent back
        /// to the control.
        /// </summary>
        public string output;
        
        public bool outputAccepted;
        
        /// <summary>
        /// Constructor for _DePadLSActiveXEvents_Event.PinpadOutputEvent 
        /// </summary>
        /// <param name="output">Type: BSTR</param>
        /// <param name="outputAccepted">Type: VARIANT_BOOL</param>
        public _DePadLSActiveXEvents_PinpadOutputEvent(string output, bool outputAccepted) {
            // A null BSTR from the control arrives here as a null string.
            this.output = output;
            this.outputAccepted = outputAccepted;
        }
    }
}
