/*
 * Day and hour sets stored as bit flags: each member is its own power of two, so members combine
 * with bitwise OR and RssGenerator checks each one with AND.
 */
namespace Alriren.RssMaster {
    public enum WeekDays {
        Sunday = 1,
        Monday = 2,
        Tuesday = 4,
        Wednesday = 8,
        Thursday = 16,
        Friday = 32,
        Saturday = 64
    }

    public enum DayHours {
        /// <summary>
        /// Hour n maps to 2^n, e.g. h10 = 2^10 = 1024; h23 uses bit 23.
        /// </summary>
        h00 = 1,
        h01 = 2,
        h02 = 4,
        h03 = 8,
        h04 = 16,
        h05 = 32,
        h06 = 64,
        h07 = 128,
        h08 = 256,
        h09 = 512,
        h10 = 1024,
        h11 = 2048,
        h12 = 4096,
        h13 = 8192,
        h14 = 16384,
        h15 = 32768,
        h16 = 65536,
        h17 = 131072,
        h18 = 262144,
        h19 = 524288,
        h20 = 1048576,
        h21 = 2097152,
        h22 = 4194304,
        h23 = 8388608
    }
}
