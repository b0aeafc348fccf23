namespace ePadLSActiveXLib
{
    /// <summary>
    /// A colour of the pad: red, green and blue, or all three as RGB (0x00BBGGRR, red in the low
    /// byte, as lsColorName packs them).
    /// </summary>
    public interface IlsColor
    {
        byte Red { get; set; }
        byte Green { get; set; }
        byte Blue { get; set; }
        int RGB { get; set; }
    }

    public interface lsColor : IlsColor
    {
    }

    /// <summary>A widget the pad draws: a button, check box, radio button, text box or HTML text.</summary>
    public interface IlsWidget
    {
        lsColor BGColor { get; set; }
        lsColor FontColor { get; set; }
        string Text { get; set; }
        short Height { get; set; }
        short Width { get; set; }
        short Left { get; set; }
        short Top { get; set; }
        byte FontSize { get; set; }
        lsWidgetType Type { get; set; }
        bool Checked { get; set; }
    }

    public interface lsWidget : IlsWidget
    {
    }

    public interface lsBitmap : IlsBitmap
    {
        string ImagePath { get; set; }
    }

    /// <summary>The bitmaps on the pad, by the position Add returned.</summary>
    public interface lsBitmapCollection : IlsBitmapCollection
    {
        lsBitmap this[byte position] { get; }
    }

    /// <summary>Where the pen inks, whether it does, and whether the pad shows the ink.</summary>
    public interface lsInkRegion : IlsInkRegion
    {
        bool Enabled { get; set; }
        bool ShowInkTrails { get; set; }
        short Height { get; set; }
        short Width { get; set; }
        short Left { get; set; }
        short Top { get; set; }
    }

    public interface lsKeyboard : IlsKeyboard
    {
        string Caption { get; set; }
        string AcceptButtonCaption { get; set; }
        short MaxLength { get; set; }
    }

    public interface lsPinpad : IlsPinpad
    {
        string Caption { get; set; }
        string AcceptButtonCaption { get; set; }
        short MaxLength { get; set; }
    }

    public interface lsWidgetContainer : IlsWidgetContainer
    {
        lsWidgetCollection Widgets { get; }
    }

    public interface lsWidgetCollection : IlsWidgetCollection
    {
    }

    public interface lsUserFonts : IlsUserFonts
    {
    }

    public interface IEFSF : IIEFSF
    {
    }

    public interface lsDataRange
    {
    }

    public interface lsDisplay
    {
    }

    /// <summary>The control's coclass interface: its methods and its events.</summary>
    public interface ePadLSActiveX : _DePadLSActiveX, _DePadLSActiveXEvents_Event
    {
    }

    /// <summary>
    /// The events of _DePadLSActiveXEvents as .NET events; _DePadLSActiveXEvents_EventProvider
    /// advises the control for them.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    [System.Runtime.InteropServices.ComEventInterface(typeof(_DePadLSActiveXEvents), typeof(_DePadLSActiveXEvents_EventProvider))]
    public interface _DePadLSActiveXEvents_Event
    {
        event _DePadLSActiveXEvents_FirePadDataEventHandler FirePadData;
        event _DePadLSActiveXEvents_WidgetCheckEventHandler WidgetCheck;
        event _DePadLSActiveXEvents_WidgetPressEventHandler WidgetPress;
        event _DePadLSActiveXEvents_KeyboardOutputEventHandler KeyboardOutput;
        event _DePadLSActiveXEvents_PinpadOutputEventHandler PinpadOutput;
    }
}
