using System;
using System.Drawing;

namespace Support
{
    public static class Pixels
    {
        /// <summary>How many pixels of the image are of the kind asked (dark: ink on white).</summary>
        public static int Count(Bitmap image, Func<Color, bool> kind = null)
        {
            int n = 0;
            for (int x = 0; x < image.Width; x++)
                for (int y = 0; y < image.Height; y++)
                    if ((kind ?? (c => c.GetBrightness() < 0.5))(image.GetPixel(x, y)))
                        n++;
            return n;
        }
    }
}
