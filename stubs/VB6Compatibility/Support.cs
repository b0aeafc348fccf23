// Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library, not to be
// had here): only the members that the parts call, doing what they do.
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    [StandardModule]
    public static class Support
    {
        const double TwipsPerInch = 1440;

        static SizeF Dpi()
        {
            using (Graphics g = Graphics.FromHwnd(IntPtr.Zero))
                return new SizeF(g.DpiX, g.DpiY);
        }

        public static double TwipsToPixelsY(double Y)
        {
            return Y * Dpi().Height / TwipsPerInch;
        }

        public static double PixelsToTwipsX(double X)
        {
            return X * TwipsPerInch / Dpi().Width;
        }

        public static double PixelsToTwipsY(double Y)
        {
            return Y * TwipsPerInch / Dpi().Height;
        }

        /// <summary>A copy of the array (its elements shared), as VB6 assigned arrays.</summary>
        public static Array CopyArray(Array Source)
        {
            return Source == null ? null : (Array)Source.Clone();
        }

        /// <summary>
        /// VB6's Format. Styles of string placeholders (@ a character or a space, &amp; a character or
        /// nothing, filled from the right unless ! is given; &lt; and &gt; change the case) are
        /// applied here; any other style is Visual Basic's Format.
        /// </summary>
        public static string Format(object Expression, string Style = "", FirstDayOfWeek DayOfWeek = FirstDayOfWeek.Sunday, FirstWeekOfYear WeekOfYear = FirstWeekOfYear.Jan1)
        {
            if (string.IsNullOrEmpty(Style) || Style.Any(c => "@&!<>".IndexOf(c) < 0))
                return Strings.Format(Expression, Style);
            string text = Convert.ToString(Expression);
            if (Style.Contains("<")) text = text.ToLower();
            if (Style.Contains(">")) text = text.ToUpper();
            string places = new string(Style.Where(c => c == '@' || c == '&').ToArray());
            int missing = Math.Max(0, places.Length - text.Length);
            if (Style.Contains("!"))
                return text + new string(' ', places.Substring(Math.Min(text.Length, places.Length)).Count(c => c == '@'));
            return new string(' ', places.Substring(0, missing).Count(c => c == '@')) + text;
        }
    }
}
