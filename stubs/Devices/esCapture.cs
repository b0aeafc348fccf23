// Stand-in for the esCapture signature control (COM ProgId esW25COM.esCapture); no pad or COM here.
using System;
using System.Runtime.InteropServices;

namespace Devices
{
    [ProgId("esW25COM.esCapture")]
    [Guid("84C046A7-4370-4D91-8737-87C12F4C63C5")]
    public class esCapture
    {
        public string ConnectedDevice
        {
            get { return Pad.Connected ? Pad.DeviceId : ""; }
        }
    }
}
