// Stand-in for the signature pad hardware: whether one is connected, and which.
using System;

namespace Devices
{
    public static class Pad
    {
        /// <summary>The ePadInk USB pad's device-class id.</summary>
        public const string DeviceId = "{98C174D3-6D2A-4509-96DB-D5B34FA7A561}";

        /// <summary>A pad is connected unless EPAD_CONNECTED=0.</summary>
        public static bool Connected
        {
            get { return Environment.GetEnvironmentVariable("EPAD_CONNECTED") != "0"; }
        }
    }
}
