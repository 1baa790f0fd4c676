using System;
using System.Runtime.InteropServices;

namespace ArincAPI.DataTypes
{
    /// <summary>
    /// A scheduled message entry. Passed to the driver by reference, which writes messageIndex back;
    /// the layout is that of the Visual Basic AR_SCHEDULED_MSG_ENTRY_TYPE.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public class AR_SCHEDULED_MSG_ENTRY_TYPE
    {
        public UInt32 messageIndex;
        public UInt32 board;
        public UInt32 channel;
        public UInt32 rate;
        public UInt32 start;
        public UInt32 txCount;
        public UInt32 data;
    }

    /// <summary>
    /// A time tag, filled in place by the driver; the layout is that of the Visual Basic AR_TIMETAG_TYPE.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public class AR_TIMETAG_TYPE
    {
        public UInt64 timeTagFormat;
        public UInt64 timeTag;
        public UInt64 referenceTimeTag;
    }
}
