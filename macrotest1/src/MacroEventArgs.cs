/*
 * Holds one EventArgs reference, passed in unchanged, for storage inside a MacroEvent.
 */
using System;

namespace macrotest1
{
    [Serializable]
    public class MacroEventArgs
    {
        public EventArgs EventArgs;
        public MacroEventArgs(EventArgs eventargs1)
        {
            this.EventArgs = eventargs1;
        }

    }
}
