/*
 * Records one captured mouse or keyboard input as a serializable entry: its kind, its arguments
 * and the time since the previous entry.
 */
using System;

namespace macrotest1
{    
        [Serializable]
        public class MacroEvent
        {
            public MacroEventType MacroEventType;
            public MacroEventArgs EventData;
            public int TimeSinceLastEvent;

            public MacroEvent(MacroEventType macroEventType, EventArgs eventArgs, int timeSinceLastEvent)
            {
                this.MacroEventType = macroEventType;
                // Wraps the raw arguments so the stored field has the serializable MacroEventArgs
                // type.
                this.EventData = new MacroEventArgs(eventArgs);
                TimeSinceLastEvent = timeSinceLastEvent;
            }
            

        }
    
}
