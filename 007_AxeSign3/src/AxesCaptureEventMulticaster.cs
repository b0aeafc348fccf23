/*
 * Receives the capture control's COM event callbacks and forwards each one to the owning
 * AxesCapture through its matching Raise method, always passing that AxesCapture as the sender.
 * Most callbacks carry no data and forward an empty EventArgs; the sign-complete callback wraps
 * its status value instead.
 */
using System;
using System.Runtime.InteropServices;

namespace AxeSign3
{
    /// <summary>
    /// ClassInterfaceType.None keeps COM from generating a class interface, so COM reaches this
    /// object only through the event interface it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxesCaptureEventMulticaster : eSign3._ICaptureEvents
    {
        /// <summary>
        /// Set once by the constructor; a null value would fail on the first callback.
        /// </summary>
        private AxesCapture parent;	

        // constructor
        public AxesCaptureEventMulticaster(AxesCapture parent)
        {
            this.parent	= parent;
        }

        //
        // event proxy sources
        //
        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnDblClick(parent, e);
        }

        public virtual void MouseDown()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnMouseDownEvent(parent, e);
        }

        public virtual void MouseMove()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnMouseMoveEvent(parent, e);
        }

        public virtual void MouseUp()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnMouseUpEvent(parent, e);
        }

        public virtual void SignCompleteStatus(int bSignStatus)
        {
            // The status integer is passed into the event object unchanged.
            _ICaptureEvents_SignCompleteStatusEvent e = new _ICaptureEvents_SignCompleteStatusEvent(bSignStatus);

            parent.RaiseOnSignCompleteStatus(parent, e);
        }

        public virtual void OnFirstTouch()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnOnFirstTouch(parent, e);
        }
	}

    /// <summary>
    /// Handler shape for the sign-complete event that AxesCapture raises.
    /// </summary>
    public delegate void _ICaptureEvents_SignCompleteStatusEventHandler(System.Object sender, _ICaptureEvents_SignCompleteStatusEvent e);
}
