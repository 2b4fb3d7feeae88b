/*
 * Lists the six kinds of mouse and keyboard input a MacroEvent can record.
 */
using System;

namespace macrotest1
{
    [Serializable]
    public enum MacroEventType
    {
        MouseMove,
        MouseDown,
        MouseUp,
        MouseWheel,
        KeyDown,
        KeyUp
    }
}
