// Stand-in for the Windows Forms wrapper of the Microsoft Common Controls 2 date picker ActiveX control
// (AxMSComCtl2), which cannot be had here: the event-argument type a handler is written against.
namespace AxMSComCtl2
{
    /// <summary>Arguments of the date picker ActiveX control's KeyDown event.</summary>
    public class DDTPickerEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;
        public DDTPickerEvents_KeyDownEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }
}
