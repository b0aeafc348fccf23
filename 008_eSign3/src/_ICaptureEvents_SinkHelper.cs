/*
 * Sink object advised to the COM connection point, one per subscription. When the COM source calls
 * one of its event methods, it forwards the call to the matching delegate field if that field is
 * set, passing the sign status through unchanged.
 */
namespace eSign3
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// No class interface is generated, so COM sees only the implemented events interface, and the
	/// type is hidden in type library browsers.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _ICaptureEvents_SinkHelper : _ICaptureEvents
	{
		public _ICaptureEvents_DblClickEventHandler m_DblClickDelegate;
        public _ICaptureEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _ICaptureEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _ICaptureEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _ICaptureEvents_SignCompleteStatusEventHandler m_SignCompleteStatusDelegate;
        public _ICaptureEvents_OnFirstTouchEventHandler m_OnFirstTouchDelegate;
        
        /// <summary>
        /// Holds the Advise cookie that the event provider passes to Unadvise.
        /// </summary>
        public int m_dwCookie;

		public void DblClick()
         {
			if (m_DblClickDelegate != null)
				m_DblClickDelegate();
         }

		public void MouseDown()
        {
			if (m_MouseDownDelegate != null)
				m_MouseDownDelegate();
		}

		public void MouseMove()
		{
			if (m_MouseMoveDelegate != null)
				m_MouseMoveDelegate();
		}

		public void MouseUp()
		{
			if (m_MouseUpDelegate != null)
				m_MouseUpDelegate();
		}

		/// <summary>
		/// The integer status is handed to the delegate exactly as received.
		/// </summary>
		public void SignCompleteStatus(int bSignStatus)
		{
			if (m_SignCompleteStatusDelegate != null)
				m_SignCompleteStatusDelegate(bSignStatus);
		}

		public void OnFirstTouch()
		{
			if (m_OnFirstTouchDelegate != null)
				m_OnFirstTouchDelegate();
		}

		/// <summary>
		/// Internal, so only code in this assembly, such as the event provider, creates helpers.
		/// </summary>
		internal _ICaptureEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_DblClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_SignCompleteStatusDelegate = null;
			m_OnFirstTouchDelegate = null;
		}
    }
}
