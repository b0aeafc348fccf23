// Stand-in for the signature pad hardware: whether one is connected, which pads are known, and
// Windows paths of images read as this machine's.
using System;
using System.IO;

namespace Devices
{
    public static class Pad
    {
        /// <summary>The ePadInk USB pad's device-class id.</summary>
        public const string DeviceId = "{98C174D3-6D2A-4509-96DB-D5B34FA7A561}";

        /// <summary>The pads the stand-ins know: device-class id and name.</summary>
        public static readonly string[,] Known =
        {
            { DeviceId, "ePadInk - USB" },
            { "{4576EFF9-705A-4D07-9567-3FDD4EF21D73}", "ePadLS" },
        };

        /// <summary>A pad is connected unless EPAD_CONNECTED=0.</summary>
        public static bool Connected
        {
            get { return Environment.GetEnvironmentVariable("EPAD_CONNECTED") != "0"; }
        }

        /// <summary>
        /// A path the programs build with backslashes, as a path of this machine, for GDI+, which
        /// MONO_IOMAP does not map when it opens an image by name.
        /// </summary>
        public static string LocalPath(string path)
        {
            return path == null ? null : path.Replace('\\', Path.DirectorySeparatorChar);
        }
    }
}
