namespace AxePadLSActiveXLib {
    /// <summary>
    /// C# strongly typed delegate for _DePadLSActiveXEvents_Event.FirePadData
    /// </summary>
    public delegate void _DePadLSActiveXEvents_FirePadDataEventHandler(System.Object sender,  _DePadLSActiveXEvents_FirePadDataEvent e);
    
    /// <summary>
    /// Strongly typed event args for <see cref="ePadLSActiveXLib._DePadLSActiveXEvents_Event.FirePadData"/>
    /// </summary>
    public class _DePadLSActiveXEvents_FirePadDataEvent {
        
        /// <summary>
        /// The fields are public and mutable. They hold the raw values handed over by the control,
        /// and no scaling or validation is applied to them.
        /// </summary>
        public int abs_x;
        
        public int abs_y;
        
        public int abs_z;
        
        /// <summary>
        /// A short rather than a bool, as the control declares it. The values it can take are
        /// defined by the control.
        /// </summary>
        public short fTouch;
        
        public int dwTimestamp;
        
        /// <summary>
        /// The field name keeps the control's own spelling, so renaming it would break callers that
        /// use it.
        /// </summary>
        public int dwSeqenceNum;
        
        /// <summary>
        /// Constructor for _DePadLSActiveXEvents_Event.FirePadDataEvent 
        /// </summary>
        /// <param name="abs_x">Type: long</param>
        /// <param name="abs_y">Type: long</param>
        /// <param name="abs_z">Type: long</param>
        /// <param name="fTouch">Type: int16</param>
        /// <param name="dwTimestamp">Type: long</param>
        /// <param name="dwSeqenceNum">Type: long</param>
        public _DePadLSActiveXEvents_FirePadDataEvent(int abs_x, int abs_y, int abs_z, short fTouch, int dwTimestamp, int dwSeqenceNum) {
            this.abs_x = abs_x;
            this.abs_y = abs_y;
            this.abs_z = abs_z;
            this.fTouch = fTouch;
            this.dwTimestamp = dwTimestamp;
            this.dwSeqenceNum = dwSeqenceNum;
        }
    }
}
